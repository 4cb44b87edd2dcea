Imports System.Data.OleDb
Imports SytaVan.CLN__STD

Partial Public Class FRMEFSPES
    Inherits FRM__CHIL

#Region "Designer"

    Private Sub InitializeComponentPart5()

        Me.pnTestata.Controls.Add(Me.lbMese)
        Me.pnTestata.Controls.Add(Me.lbAnno)
        Me.pnTestata.Controls.Add(Me.lbIdelab)
        Me.pnTestata.Controls.Add(Me.fmFormato)
        Me.pnTestata.Controls.Add(Me.fmTipocom)
        Me.pnTestata.Controls.Add(Me.lbDescr)

        '
        'pnTestata
        '
        Me.pnTestata.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTestata.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTestata.Location = New System.Drawing.Point(0, 0)
        Me.pnTestata.Name = "pnTestata"
        Me.pnTestata.NTSActiveTrasparency = True
        Me.pnTestata.Size = New System.Drawing.Size(879, 100)
        Me.pnTestata.TabIndex = 654

        '
        'edDescr
        '
        Me.edDescr.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDescr.Location = New System.Drawing.Point(99, 28)
        Me.edDescr.Name() = "edDescr"
        Me.edDescr.NTSDbField = ""
        Me.edDescr.NTSForzaVisZoom = False
        Me.edDescr.NTSOldValue = ""
        Me.edDescr.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDescr.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDescr.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edDescr.Properties.MaxLength = 65536
        Me.edDescr.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDescr.Size = New System.Drawing.Size(649, 20)
        Me.edDescr.TabIndex = 666

        '
        'lbMese
        '
        Me.lbMese.AutoSize = True
        Me.lbMese.BackColor = System.Drawing.Color.Transparent
        Me.lbMese.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbMese.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbMese.Location = New System.Drawing.Point(8, 75)
        Me.lbMese.Name() = "lbMese"
        Me.lbMese.NTSDbField = ""
        Me.lbMese.Size = New System.Drawing.Size(109, 13)
        Me.lbMese.TabIndex = 665
        Me.lbMese.Text = "MESE/TRIMESTRE:"
        Me.lbMese.Tooltip = ""
        Me.lbMese.UseMnemonic = False
        '
        'lbAnno
        '
        Me.lbAnno.AutoSize = True
        Me.lbAnno.BackColor = System.Drawing.Color.Transparent
        Me.lbAnno.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbAnno.ForeColor = System.Drawing.Color.MediumBlue

        Me.lbAnno.Location = New System.Drawing.Point(9, 53)
        Me.lbAnno.Name() = "lbAnno"
        Me.lbAnno.NTSDbField = ""
        Me.lbAnno.Size = New System.Drawing.Size(40, 13)
        Me.lbAnno.TabIndex = 664
        Me.lbAnno.Text = "ANNO:"
        Me.lbAnno.Tooltip = ""
        Me.lbAnno.UseMnemonic = False
        '
        'lbIdelab
        '
        Me.lbIdelab.AutoSize = True
        Me.lbIdelab.BackColor = System.Drawing.Color.Transparent
        Me.lbIdelab.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbIdelab.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbIdelab.Location = New System.Drawing.Point(9, 9)
        Me.lbIdelab.Name() = "lbIdelab"
        Me.lbIdelab.NTSDbField = ""
        Me.lbIdelab.Size = New System.Drawing.Size(110, 13)
        Me.lbIdelab.TabIndex = 663
        Me.lbIdelab.Text = "N° ELABORAZIONE:"
        Me.lbIdelab.Tooltip = ""
        Me.lbIdelab.UseMnemonic = False
        '
        'fmFormato
        '
        Me.fmFormato.AllowDrop = True
        Me.fmFormato.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fmFormato.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmFormato.Appearance.Options.UseBackColor = True
        Me.fmFormato.Controls.Add(Me.lbFormato)
        Me.fmFormato.Controls.Add(Me.opFormato)
        Me.fmFormato.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmFormato.Location = New System.Drawing.Point(754, 50)
        Me.fmFormato.Name() = "fmFormato"
        Me.fmFormato.Size = New System.Drawing.Size(117, 46)
        Me.fmFormato.TabIndex = 662
        Me.fmFormato.Text = "Formato"
        '
        'lbFormato
        '
        Me.lbFormato.AutoSize = True
        Me.lbFormato.BackColor = System.Drawing.Color.Transparent
        Me.lbFormato.Location = New System.Drawing.Point(27, 24)
        Me.lbFormato.Name() = "lbFormato"
        Me.lbFormato.NTSDbField = ""
        Me.lbFormato.Size = New System.Drawing.Size(75, 13)
        Me.lbFormato.TabIndex = 667
        Me.lbFormato.Text = "Dati aggregati"
        Me.lbFormato.Tooltip = ""
        Me.lbFormato.UseMnemonic = False
        '
        'opFormato
        '
        Me.opFormato.Cursor = System.Windows.Forms.Cursors.Hand
        Me.opFormato.EditValue = True
        Me.opFormato.Enabled = False
        Me.opFormato.Location = New System.Drawing.Point(5, 22)
        Me.opFormato.Name() = "opFormato"
        Me.opFormato.NTSCheckValue = "S"
        Me.opFormato.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opFormato.Properties.Appearance.Options.UseBackColor = True
        Me.opFormato.Properties.Caption = ""
        Me.opFormato.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opFormato.Size = New System.Drawing.Size(20, 19)
        Me.opFormato.TabIndex = 49

        '
        'fmTipocom
        '
        Me.fmTipocom.AllowDrop = True
        Me.fmTipocom.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fmTipocom.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmTipocom.Appearance.ForeColor = System.Drawing.Color.Black
        Me.fmTipocom.Appearance.Options.UseBackColor = True
        Me.fmTipocom.Appearance.Options.UseForeColor = True
        Me.fmTipocom.Controls.Add(Me.lbTipocom)
        Me.fmTipocom.Controls.Add(Me.opTipocom)
        Me.fmTipocom.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmTipocom.Location = New System.Drawing.Point(754, 3)
        Me.fmTipocom.Name() = "fmTipocom"
        Me.fmTipocom.Size = New System.Drawing.Size(117, 46)
        Me.fmTipocom.TabIndex = 661
        Me.fmTipocom.Text = "Comunicazione"
        '
        'lbTipocom
        '
        Me.lbTipocom.AutoSize = True
        Me.lbTipocom.BackColor = System.Drawing.Color.Transparent
        Me.lbTipocom.Location = New System.Drawing.Point(27, 24)
        Me.lbTipocom.Name() = "lbTipocom"
        Me.lbTipocom.NTSDbField = ""
        Me.lbTipocom.Size = New System.Drawing.Size(58, 13)
        Me.lbTipocom.TabIndex = 666
        Me.lbTipocom.Text = "Sostitutiva"
        Me.lbTipocom.Tooltip = ""
        Me.lbTipocom.UseMnemonic = False
        '
        'opTipocom
        '
        Me.opTipocom.Cursor = System.Windows.Forms.Cursors.Hand
        Me.opTipocom.EditValue = True
        Me.opTipocom.Enabled = False
        Me.opTipocom.Location = New System.Drawing.Point(5, 22)
        Me.opTipocom.Name() = "opTipocom"
        Me.opTipocom.NTSCheckValue = "S"
        Me.opTipocom.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opTipocom.Properties.Appearance.Options.UseBackColor = True
        Me.opTipocom.Properties.Caption = ""
        Me.opTipocom.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opTipocom.Size = New System.Drawing.Size(20, 19)
        Me.opTipocom.TabIndex = 49
        '
        'lbDescr
        '
        Me.lbDescr.AutoSize = True
        Me.lbDescr.BackColor = System.Drawing.Color.Transparent
        Me.lbDescr.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbDescr.ForeColor = System.Drawing.Color.MediumBlue
        Me.lbDescr.Location = New System.Drawing.Point(9, 31)
        Me.lbDescr.Name() = "lbDescr"
        Me.lbDescr.NTSDbField = ""
        Me.lbDescr.Size = New System.Drawing.Size(84, 13)
        Me.lbDescr.TabIndex = 659
        Me.lbDescr.Text = "DESCRIZIONE:"
        Me.lbDescr.Tooltip = ""
        Me.lbDescr.UseMnemonic = False
        '
        'lbStatus
        '
        Me.lbStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lbStatus.AutoSize = True
        Me.lbStatus.BackColor = System.Drawing.Color.Transparent
        Me.lbStatus.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lbStatus.Location = New System.Drawing.Point(12, 501)
        Me.lbStatus.Name() = "lbStatus"
        Me.lbStatus.NTSDbField = ""
        Me.lbStatus.Size = New System.Drawing.Size(0, 17)
        Me.lbStatus.TabIndex = 654
        Me.lbStatus.Tooltip = ""
        Me.lbStatus.UseMnemonic = False
        '
        'FRMEFSPES
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(879, 527)
        Me.Controls.Add(Me.lbStatus)
        Me.Controls.Add(Me.pnSpes)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.BarDockControl1)
        Me.Name() = "FRMEFSPES"
        Me.NTSLastControlFocussed = Me.grRighe
        Me.Text = "GESTIONE SPESOMETRO"
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnSpes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnSpes.ResumeLayout(False)
        CType(Me.pnGriglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGriglia.ResumeLayout(False)
        CType(Me.grRighe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvRighe, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnFiller, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnFiller.ResumeLayout(False)
        CType(Me.grTestate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvTestate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTop.ResumeLayout(False)
        CType(Me.pnQuadri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnQuadri.ResumeLayout(False)
        CType(Me.fmFrame1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmFrame1.ResumeLayout(False)
        Me.fmFrame1.PerformLayout()
        CType(Me.fmTU, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmTU.ResumeLayout(False)
        Me.fmTU.PerformLayout()
        CType(Me.opTU.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmSE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmSE.ResumeLayout(False)
        Me.fmSE.PerformLayout()
        CType(Me.opSE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmFN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmFN.ResumeLayout(False)
        Me.fmFN.PerformLayout()
        CType(Me.opFN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmDF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmDF.ResumeLayout(False)
        Me.fmDF.PerformLayout()
        CType(Me.opDF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmNR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmNR.ResumeLayout(False)
        Me.fmNR.PerformLayout()
        CType(Me.opNR.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmNE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmNE.ResumeLayout(False)
        Me.fmNE.PerformLayout()
        CType(Me.opNE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmFR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmFR.ResumeLayout(False)
        Me.fmFR.PerformLayout()
        CType(Me.opFR.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmFE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmFE.ResumeLayout(False)
        Me.fmFE.PerformLayout()
        CType(Me.opFE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmBL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmBL.ResumeLayout(False)
        Me.fmBL.PerformLayout()
        CType(Me.opBL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmSA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmSA.ResumeLayout(False)
        Me.fmSA.PerformLayout()
        CType(Me.opSA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmFA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmFA.ResumeLayout(False)
        Me.fmFA.PerformLayout()
        CType(Me.opFA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnTestata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTestata.ResumeLayout(False)
        Me.pnTestata.PerformLayout()
        CType(Me.edDescr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmFormato, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmFormato.ResumeLayout(False)
        Me.fmFormato.PerformLayout()
        CType(Me.opFormato.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmTipocom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmTipocom.ResumeLayout(False)
        Me.fmTipocom.PerformLayout()
        CType(Me.opTipocom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class

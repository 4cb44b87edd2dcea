<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMEFPICF
    Inherits FRM__CHIL

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Private Sub InitializeComponent()
        Me.pnPulsanti = New SytaVan.NTSPanel
        Me.cmdOk = New SytaVan.NTSButton
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.fmOption = New SytaVan.NTSGroupBox
        Me.opCF = New SytaVan.NTSRadioButton
        Me.opPI = New SytaVan.NTSRadioButton
        Me.edText = New SytaVan.NTSTextBoxStr
        Me.opConto = New SytaVan.NTSRadioButton
        Me.opDescr = New SytaVan.NTSRadioButton
        CType(Me.pnPulsanti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnPulsanti.SuspendLayout()
        CType(Me.fmOption, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmOption.SuspendLayout()
        CType(Me.opCF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.opPI.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edText.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.opConto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.opDescr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'frmPopup
        '
        Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
        Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmPopup.Appearance.Options.UseBackColor = True
        Me.frmPopup.Appearance.Options.UseImage = True
        '
        'frmAuto
        '
        Me.frmAuto.Appearance.BackColor = System.Drawing.Color.Black
        Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.frmAuto.Appearance.Options.UseBackColor = True
        Me.frmAuto.Appearance.Options.UseImage = True
        '
        'pnPulsanti
        '
        Me.pnPulsanti.AllowDrop = True
        Me.pnPulsanti.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnPulsanti.Appearance.Options.UseBackColor = True
        Me.pnPulsanti.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnPulsanti.Controls.Add(Me.cmdOk)
        Me.pnPulsanti.Controls.Add(Me.cmdAnnulla)
        Me.pnPulsanti.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnPulsanti.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnPulsanti.Location = New System.Drawing.Point(577, 0)
        Me.pnPulsanti.Name = "pnPulsanti"
        Me.pnPulsanti.NTSActiveTrasparency = True
        Me.pnPulsanti.Size = New System.Drawing.Size(135, 134)
        Me.pnPulsanti.TabIndex = 53
        Me.pnPulsanti.Text = "NtsPanel1"
        '
        'cmdOk
        '
        Me.cmdOk.ImageText = ""
        Me.cmdOk.Location = New System.Drawing.Point(6, 8)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(123, 24)
        Me.cmdOk.TabIndex = 2
        Me.cmdOk.Text = "&Conferma"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(6, 37)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(123, 24)
        Me.cmdAnnulla.TabIndex = 1
        Me.cmdAnnulla.Text = "&Annulla"
        '
        'fmOption
        '
        Me.fmOption.AllowDrop = True
        Me.fmOption.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmOption.Appearance.Options.UseBackColor = True
        Me.fmOption.Controls.Add(Me.opDescr)
        Me.fmOption.Controls.Add(Me.opConto)
        Me.fmOption.Controls.Add(Me.opCF)
        Me.fmOption.Controls.Add(Me.opPI)
        Me.fmOption.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmOption.Location = New System.Drawing.Point(12, 12)
        Me.fmOption.Name = "fmOption"
        Me.fmOption.Size = New System.Drawing.Size(157, 106)
        Me.fmOption.TabIndex = 652
        Me.fmOption.Text = "Ricerca per:"
        '
        'opCF
        '
        Me.opCF.Cursor = System.Windows.Forms.Cursors.Default
        Me.opCF.Location = New System.Drawing.Point(14, 40)
        Me.opCF.Name = "opCF"
        Me.opCF.NTSCheckValue = "S"
        Me.opCF.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opCF.Properties.Appearance.Options.UseBackColor = True
        Me.opCF.Properties.Caption = "Codice Fiscale"
        Me.opCF.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.opCF.Size = New System.Drawing.Size(101, 19)
        Me.opCF.TabIndex = 49
        '
        'opPI
        '
        Me.opPI.Cursor = System.Windows.Forms.Cursors.Default
        Me.opPI.EditValue = True
        Me.opPI.Location = New System.Drawing.Point(14, 20)
        Me.opPI.Name = "opPI"
        Me.opPI.NTSCheckValue = "S"
        Me.opPI.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opPI.Properties.Appearance.Options.UseBackColor = True
        Me.opPI.Properties.Caption = "Partita Iva"
        Me.opPI.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.opPI.Size = New System.Drawing.Size(75, 19)
        Me.opPI.TabIndex = 48
        '
        'edText
        '
        Me.edText.Cursor = System.Windows.Forms.Cursors.Default
        Me.edText.Location = New System.Drawing.Point(175, 52)
        Me.edText.Name = "edText"
        Me.edText.NTSDbField = ""
        Me.edText.NTSForzaVisZoom = False
        Me.edText.NTSOldValue = ""
        Me.edText.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edText.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edText.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edText.Properties.MaxLength = 65536
        Me.edText.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edText.Size = New System.Drawing.Size(385, 20)
        Me.edText.TabIndex = 653
        '
        'opConto
        '
        Me.opConto.Cursor = System.Windows.Forms.Cursors.Default
        Me.opConto.Location = New System.Drawing.Point(14, 60)
        Me.opConto.Name = "opConto"
        Me.opConto.NTSCheckValue = "S"
        Me.opConto.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opConto.Properties.Appearance.Options.UseBackColor = True
        Me.opConto.Properties.Caption = "Numero Conto"
        Me.opConto.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.opConto.Size = New System.Drawing.Size(101, 19)
        Me.opConto.TabIndex = 50
        '
        'opDescr
        '
        Me.opDescr.Cursor = System.Windows.Forms.Cursors.Default
        Me.opDescr.Location = New System.Drawing.Point(14, 80)
        Me.opDescr.Name = "opDescr"
        Me.opDescr.NTSCheckValue = "S"
        Me.opDescr.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opDescr.Properties.Appearance.Options.UseBackColor = True
        Me.opDescr.Properties.Caption = "Descrizione conto"
        Me.opDescr.Properties.CheckStyle = DevExpress.XtraEditors.Controls.CheckStyles.Radio
        Me.opDescr.Size = New System.Drawing.Size(112, 19)
        Me.opDescr.TabIndex = 51
        '
        'FRMEFPICF
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(712, 134)
        Me.Controls.Add(Me.edText)
        Me.Controls.Add(Me.fmOption)
        Me.Controls.Add(Me.pnPulsanti)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMEFPICF"
        Me.Text = "RICERCA PARTITA IVA\CODICE FISCALE"
        CType(Me.pnPulsanti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnPulsanti.ResumeLayout(False)
        CType(Me.fmOption, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmOption.ResumeLayout(False)
        Me.fmOption.PerformLayout()
        CType(Me.opCF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.opPI.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edText.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.opConto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.opDescr.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents pnPulsanti As SytaVan.NTSPanel
    Public WithEvents cmdOk As SytaVan.NTSButton
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents fmOption As SytaVan.NTSGroupBox
    Public WithEvents opCF As SytaVan.NTSRadioButton
    Public WithEvents opPI As SytaVan.NTSRadioButton
    Public WithEvents edText As SytaVan.NTSTextBoxStr
    Public WithEvents opDescr As SytaVan.NTSRadioButton
    Public WithEvents opConto As SytaVan.NTSRadioButton
End Class

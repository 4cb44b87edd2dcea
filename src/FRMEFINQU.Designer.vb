Partial Class FRMEFINQU
    Inherits SytaVan.FRM__CHIL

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
        Me.pnControlli = New SytaVan.NTSPanel
        Me.lbQuadro = New SytaVan.NTSLabel
        Me.cbQuadro = New SytaVan.NTSComboBox
        CType(Me.pnPulsanti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnPulsanti.SuspendLayout()
        CType(Me.pnControlli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnControlli.SuspendLayout()
        CType(Me.cbQuadro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnPulsanti.Location = New System.Drawing.Point(592, 0)
        Me.pnPulsanti.Name = "pnPulsanti"
        Me.pnPulsanti.NTSActiveTrasparency = True
        Me.pnPulsanti.Size = New System.Drawing.Size(135, 75)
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
        'pnControlli
        '
        Me.pnControlli.AllowDrop = True
        Me.pnControlli.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnControlli.Appearance.Options.UseBackColor = True
        Me.pnControlli.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnControlli.Controls.Add(Me.lbQuadro)
        Me.pnControlli.Controls.Add(Me.cbQuadro)
        Me.pnControlli.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnControlli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnControlli.Location = New System.Drawing.Point(0, 0)
        Me.pnControlli.Name = "pnControlli"
        Me.pnControlli.NTSActiveTrasparency = True
        Me.pnControlli.Size = New System.Drawing.Size(592, 75)
        Me.pnControlli.TabIndex = 54
        Me.pnControlli.Text = "NtsPanel1"
        '
        'lbQuadro
        '
        Me.lbQuadro.AutoSize = True
        Me.lbQuadro.BackColor = System.Drawing.Color.Transparent
        Me.lbQuadro.Location = New System.Drawing.Point(22, 19)
        Me.lbQuadro.Name = "lbQuadro"
        Me.lbQuadro.NTSDbField = ""
        Me.lbQuadro.Size = New System.Drawing.Size(144, 13)
        Me.lbQuadro.TabIndex = 65
        Me.lbQuadro.Text = "Selezione Quadro da inserire"
        Me.lbQuadro.Tooltip = ""
        Me.lbQuadro.UseMnemonic = False
        '
        'cbQuadro
        '
        Me.cbQuadro.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbQuadro.DataSource = Nothing
        Me.cbQuadro.DisplayMember = ""
        Me.cbQuadro.Location = New System.Drawing.Point(25, 37)
        Me.cbQuadro.Name = "cbQuadro"
        Me.cbQuadro.NTSDbField = ""
        Me.cbQuadro.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbQuadro.Properties.Appearance.Options.UseBackColor = True
        Me.cbQuadro.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbQuadro.Properties.DropDownRows = 30
        Me.cbQuadro.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.HideTextEditor
        Me.cbQuadro.SelectedValue = ""
        Me.cbQuadro.Size = New System.Drawing.Size(548, 20)
        Me.cbQuadro.TabIndex = 64
        Me.cbQuadro.ValueMember = ""
        '
        'FRMEFINQU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(727, 75)
        Me.Controls.Add(Me.pnControlli)
        Me.Controls.Add(Me.pnPulsanti)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMEFINQU"
        Me.Text = "INSERIMENTO QUADRO"
        CType(Me.pnPulsanti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnPulsanti.ResumeLayout(False)
        CType(Me.pnControlli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnControlli.ResumeLayout(False)
        Me.pnControlli.PerformLayout()
        CType(Me.cbQuadro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents pnPulsanti As SytaVan.NTSPanel
    Public WithEvents cmdOk As SytaVan.NTSButton
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents pnControlli As SytaVan.NTSPanel
    Public WithEvents cbQuadro As SytaVan.NTSComboBox
    Public WithEvents lbQuadro As SytaVan.NTSLabel
End Class

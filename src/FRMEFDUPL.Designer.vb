Partial Class FRMEFDUPL

	Private components As System.ComponentModel.IContainer

	<System.Diagnostics.DebuggerNonUserCode()> _
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	Public WithEvents pnPulsanti As SytaVan.NTSPanel
	Public WithEvents cmdAnnulla As SytaVan.NTSButton
	Public WithEvents cmdOk As SytaVan.NTSButton
	Public WithEvents pnControlli As SytaVan.NTSPanel
	Public WithEvents lbDescriz As SytaVan.NTSLabel
	Public WithEvents edDescriz As SytaVan.NTSTextBoxStr
	Public WithEvents lbIdelab As SytaVan.NTSLabel
	Public WithEvents edIdelab As SytaVan.NTSTextBoxNum
	Public WithEvents fmTipoComunicazione As SytaVan.NTSGroupBox
	Public WithEvents edProtcom As SytaVan.NTSTextBoxStr
	Public WithEvents edProtdoc As SytaVan.NTSTextBoxNum
	Public WithEvents lbProtdoc As SytaVan.NTSLabel
	Public WithEvents lbProtcom As SytaVan.NTSLabel
	Public WithEvents lbTipocom As SytaVan.NTSLabel
	Public WithEvents cbTipocom As SytaVan.NTSComboBox
	Public WithEvents lbXx_idelab As SytaVan.NTSLabel

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.pnPulsanti = New SytaVan.NTSPanel
		Me.cmdAnnulla = New SytaVan.NTSButton
		Me.cmdOk = New SytaVan.NTSButton
		Me.pnControlli = New SytaVan.NTSPanel
		Me.lbTipocom = New SytaVan.NTSLabel
		Me.lbXx_idelab = New SytaVan.NTSLabel
		Me.cbTipocom = New SytaVan.NTSComboBox
		Me.fmTipoComunicazione = New SytaVan.NTSGroupBox
		Me.edProtcom = New SytaVan.NTSTextBoxStr
		Me.edProtdoc = New SytaVan.NTSTextBoxNum
		Me.lbProtdoc = New SytaVan.NTSLabel
		Me.lbProtcom = New SytaVan.NTSLabel
		Me.lbDescriz = New SytaVan.NTSLabel
		Me.edDescriz = New SytaVan.NTSTextBoxStr
		Me.lbIdelab = New SytaVan.NTSLabel
		Me.edIdelab = New SytaVan.NTSTextBoxNum
		CType(Me.pnPulsanti, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnPulsanti.SuspendLayout()
		CType(Me.pnControlli, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.pnControlli.SuspendLayout()
		CType(Me.cbTipocom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.fmTipoComunicazione, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.fmTipoComunicazione.SuspendLayout()
		CType(Me.edProtcom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.edProtdoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.edDescriz.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.edIdelab.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'frmAuto
		'
		Me.frmAuto.Appearance.BackColor = System.Drawing.Color.Black
		Me.frmAuto.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.frmAuto.Appearance.Options.UseBackColor = True
		Me.frmAuto.Appearance.Options.UseImage = True
		'
		'frmPopup
		'
		Me.frmPopup.Appearance.BackColor = System.Drawing.SystemColors.Info
		Me.frmPopup.Appearance.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
		Me.frmPopup.Appearance.Options.UseBackColor = True
		Me.frmPopup.Appearance.Options.UseImage = True
		'
		'pnPulsanti
		'
		Me.pnPulsanti.AllowDrop = True
		Me.pnPulsanti.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnPulsanti.Appearance.Options.UseBackColor = True
		Me.pnPulsanti.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnPulsanti.Controls.Add(Me.cmdAnnulla)
		Me.pnPulsanti.Controls.Add(Me.cmdOk)
		Me.pnPulsanti.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnPulsanti.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.pnPulsanti.Location = New System.Drawing.Point(0, 174)
		Me.pnPulsanti.Name = "pnPulsanti"
		Me.pnPulsanti.NTSActiveTrasparency = True
		Me.pnPulsanti.Size = New System.Drawing.Size(655, 37)
		Me.pnPulsanti.TabIndex = 12
		Me.pnPulsanti.Text = "NtsPanel1"
		'
		'cmdAnnulla
		'
		Me.cmdAnnulla.ImageText = ""
		Me.cmdAnnulla.Location = New System.Drawing.Point(331, 5)
		Me.cmdAnnulla.Name = "cmdAnnulla"
		Me.cmdAnnulla.Size = New System.Drawing.Size(310, 29)
		Me.cmdAnnulla.TabIndex = 3
		Me.cmdAnnulla.Text = "&Annulla"
		'
		'cmdOk
		'
		Me.cmdOk.ImageText = ""
		Me.cmdOk.Location = New System.Drawing.Point(15, 5)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.Size = New System.Drawing.Size(310, 29)
		Me.cmdOk.TabIndex = 4
		Me.cmdOk.Text = "&Conferma"
		'
		'pnControlli
		'
		Me.pnControlli.AllowDrop = True
		Me.pnControlli.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.pnControlli.Appearance.Options.UseBackColor = True
		Me.pnControlli.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
		Me.pnControlli.Controls.Add(Me.lbTipocom)
		Me.pnControlli.Controls.Add(Me.lbXx_idelab)
		Me.pnControlli.Controls.Add(Me.cbTipocom)
		Me.pnControlli.Controls.Add(Me.fmTipoComunicazione)
		Me.pnControlli.Controls.Add(Me.lbDescriz)
		Me.pnControlli.Controls.Add(Me.edDescriz)
		Me.pnControlli.Controls.Add(Me.lbIdelab)
		Me.pnControlli.Controls.Add(Me.edIdelab)
		Me.pnControlli.Cursor = System.Windows.Forms.Cursors.Default
		Me.pnControlli.Dock = System.Windows.Forms.DockStyle.Fill
		Me.pnControlli.Location = New System.Drawing.Point(0, 0)
		Me.pnControlli.Name = "pnControlli"
		Me.pnControlli.NTSActiveTrasparency = True
		Me.pnControlli.Size = New System.Drawing.Size(655, 174)
		Me.pnControlli.TabIndex = 13
		Me.pnControlli.Text = "NtsPanel1"
		'
		'lbTipocom
		'
		Me.lbTipocom.AutoSize = True
		Me.lbTipocom.BackColor = System.Drawing.Color.Transparent
		Me.lbTipocom.Location = New System.Drawing.Point(34, 79)
		Me.lbTipocom.Name = "lbTipocom"
		Me.lbTipocom.NTSDbField = ""
		Me.lbTipocom.Size = New System.Drawing.Size(120, 13)
		Me.lbTipocom.TabIndex = 69
		Me.lbTipocom.Text = "TIPO COMUNICAZIONE"
		Me.lbTipocom.Tooltip = ""
		Me.lbTipocom.UseMnemonic = False
		'
		'lbXx_idelab
		'
		Me.lbXx_idelab.BackColor = System.Drawing.Color.Transparent
		Me.lbXx_idelab.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lbXx_idelab.Location = New System.Drawing.Point(203, 23)
		Me.lbXx_idelab.Name = "lbXx_idelab"
		Me.lbXx_idelab.NTSDbField = ""
		Me.lbXx_idelab.Size = New System.Drawing.Size(441, 20)
		Me.lbXx_idelab.TabIndex = 657
		Me.lbXx_idelab.Tooltip = ""
		Me.lbXx_idelab.UseMnemonic = False
		'
		'cbTipocom
		'
		Me.cbTipocom.Cursor = System.Windows.Forms.Cursors.Default
		Me.cbTipocom.DataSource = Nothing
		Me.cbTipocom.DisplayMember = ""
		Me.cbTipocom.Location = New System.Drawing.Point(160, 75)
		Me.cbTipocom.Name = "cbTipocom"
		Me.cbTipocom.NTSDbField = ""
		Me.cbTipocom.Properties.Appearance.BackColor = System.Drawing.Color.White
		Me.cbTipocom.Properties.Appearance.Options.UseBackColor = True
		Me.cbTipocom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
		Me.cbTipocom.Properties.DropDownRows = 30
		Me.cbTipocom.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
		Me.cbTipocom.SelectedValue = ""
		Me.cbTipocom.Size = New System.Drawing.Size(134, 20)
		Me.cbTipocom.TabIndex = 65
		Me.cbTipocom.ValueMember = ""
		'
		'fmTipoComunicazione
		'
		Me.fmTipoComunicazione.AllowDrop = True
		Me.fmTipoComunicazione.Appearance.BackColor = System.Drawing.Color.Transparent
		Me.fmTipoComunicazione.Appearance.Options.UseBackColor = True
		Me.fmTipoComunicazione.Controls.Add(Me.edProtcom)
		Me.fmTipoComunicazione.Controls.Add(Me.edProtdoc)
		Me.fmTipoComunicazione.Controls.Add(Me.lbProtdoc)
		Me.fmTipoComunicazione.Controls.Add(Me.lbProtcom)
		Me.fmTipoComunicazione.Cursor = System.Windows.Forms.Cursors.Default
		Me.fmTipoComunicazione.Location = New System.Drawing.Point(18, 86)
		Me.fmTipoComunicazione.Name = "fmTipoComunicazione"
		Me.fmTipoComunicazione.ShowCaption = False
		Me.fmTipoComunicazione.Size = New System.Drawing.Size(431, 70)
		Me.fmTipoComunicazione.TabIndex = 64
		'
		'edProtcom
		'
		Me.edProtcom.Cursor = System.Windows.Forms.Cursors.Default
		Me.edProtcom.EditValue = "0"
		Me.edProtcom.Enabled = False
		Me.edProtcom.Location = New System.Drawing.Point(263, 18)
		Me.edProtcom.Name = "edProtcom"
		Me.edProtcom.NTSDbField = ""
		Me.edProtcom.NTSForzaVisZoom = False
		Me.edProtcom.NTSOldValue = "0"
		Me.edProtcom.Properties.Appearance.BackColor = System.Drawing.Color.White
		Me.edProtcom.Properties.Appearance.Options.UseBackColor = True
		Me.edProtcom.Properties.Appearance.Options.UseTextOptions = True
		Me.edProtcom.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
		Me.edProtcom.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
		Me.edProtcom.Properties.AppearanceDisabled.Options.UseForeColor = True
		Me.edProtcom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
		Me.edProtcom.Properties.MaxLength = 65536
		Me.edProtcom.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.edProtcom.Size = New System.Drawing.Size(142, 20)
		Me.edProtcom.TabIndex = 655
		'
		'edProtdoc
		'
		Me.edProtdoc.Cursor = System.Windows.Forms.Cursors.Default
		Me.edProtdoc.EditValue = "0"
		Me.edProtdoc.Enabled = False
		Me.edProtdoc.Location = New System.Drawing.Point(316, 40)
		Me.edProtdoc.Name = "edProtdoc"
		Me.edProtdoc.NTSDbField = ""
		Me.edProtdoc.NTSFormat = "0"
		Me.edProtdoc.NTSForzaVisZoom = False
		Me.edProtdoc.NTSOldValue = ""
		Me.edProtdoc.Properties.Appearance.BackColor = System.Drawing.Color.White
		Me.edProtdoc.Properties.Appearance.Options.UseBackColor = True
		Me.edProtdoc.Properties.Appearance.Options.UseTextOptions = True
		Me.edProtdoc.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
		Me.edProtdoc.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
		Me.edProtdoc.Properties.AppearanceDisabled.Options.UseForeColor = True
		Me.edProtdoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
		Me.edProtdoc.Properties.MaxLength = 9
		Me.edProtdoc.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.edProtdoc.Size = New System.Drawing.Size(89, 20)
		Me.edProtdoc.TabIndex = 67
		'
		'lbProtdoc
		'
		Me.lbProtdoc.AutoSize = True
		Me.lbProtdoc.BackColor = System.Drawing.Color.Transparent
		Me.lbProtdoc.Location = New System.Drawing.Point(16, 43)
		Me.lbProtdoc.Name = "lbProtdoc"
		Me.lbProtdoc.NTSDbField = ""
		Me.lbProtdoc.Size = New System.Drawing.Size(237, 13)
		Me.lbProtdoc.TabIndex = 66
		Me.lbProtdoc.Text = "Protocollo del documento da sostituire/annullare"
		Me.lbProtdoc.Tooltip = ""
		Me.lbProtdoc.UseMnemonic = False
		'
		'lbProtcom
		'
		Me.lbProtcom.AutoSize = True
		Me.lbProtcom.BackColor = System.Drawing.Color.Transparent
		Me.lbProtcom.Location = New System.Drawing.Point(16, 21)
		Me.lbProtcom.Name = "lbProtcom"
		Me.lbProtcom.NTSDbField = ""
		Me.lbProtcom.Size = New System.Drawing.Size(236, 13)
		Me.lbProtcom.TabIndex = 64
		Me.lbProtcom.Text = "Protocollo comunicazione da sostituire/annullare"
		Me.lbProtcom.Tooltip = ""
		Me.lbProtcom.UseMnemonic = False
		'
		'lbDescriz
		'
		Me.lbDescriz.AutoSize = True
		Me.lbDescriz.BackColor = System.Drawing.Color.Transparent
		Me.lbDescriz.Location = New System.Drawing.Point(15, 48)
		Me.lbDescriz.Name = "lbDescriz"
		Me.lbDescriz.NTSDbField = ""
		Me.lbDescriz.Size = New System.Drawing.Size(61, 13)
		Me.lbDescriz.TabIndex = 63
		Me.lbDescriz.Text = "Descrizione"
		Me.lbDescriz.Tooltip = ""
		Me.lbDescriz.UseMnemonic = False
		'
		'edDescriz
		'
		Me.edDescriz.Cursor = System.Windows.Forms.Cursors.Default
		Me.edDescriz.Location = New System.Drawing.Point(108, 45)
		Me.edDescriz.Name = "edDescriz"
		Me.edDescriz.NTSDbField = ""
		Me.edDescriz.NTSForzaVisZoom = False
		Me.edDescriz.NTSOldValue = ""
		Me.edDescriz.Properties.Appearance.BackColor = System.Drawing.Color.White
		Me.edDescriz.Properties.Appearance.Options.UseBackColor = True
		Me.edDescriz.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
		Me.edDescriz.Properties.AppearanceDisabled.Options.UseForeColor = True
		Me.edDescriz.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
		Me.edDescriz.Properties.MaxLength = 65536
		Me.edDescriz.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.edDescriz.Size = New System.Drawing.Size(536, 20)
		Me.edDescriz.TabIndex = 62
		'
		'lbIdelab
		'
		Me.lbIdelab.AutoSize = True
		Me.lbIdelab.BackColor = System.Drawing.Color.Transparent
		Me.lbIdelab.Location = New System.Drawing.Point(15, 26)
		Me.lbIdelab.Name = "lbIdelab"
		Me.lbIdelab.NTSDbField = ""
		Me.lbIdelab.Size = New System.Drawing.Size(83, 13)
		Me.lbIdelab.TabIndex = 60
		Me.lbIdelab.Text = "N° Elaborazione"
		Me.lbIdelab.Tooltip = ""
		Me.lbIdelab.UseMnemonic = False
		'
		'edIdelab
		'
		Me.edIdelab.Cursor = System.Windows.Forms.Cursors.Default
		Me.edIdelab.EditValue = "0"
		Me.edIdelab.Location = New System.Drawing.Point(108, 23)
		Me.edIdelab.Name = "edIdelab"
		Me.edIdelab.NTSDbField = ""
		Me.edIdelab.NTSFormat = "0"
		Me.edIdelab.NTSForzaVisZoom = False
		Me.edIdelab.NTSOldValue = ""
		Me.edIdelab.Properties.Appearance.BackColor = System.Drawing.Color.White
		Me.edIdelab.Properties.Appearance.Options.UseBackColor = True
		Me.edIdelab.Properties.Appearance.Options.UseTextOptions = True
		Me.edIdelab.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
		Me.edIdelab.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
		Me.edIdelab.Properties.AppearanceDisabled.Options.UseForeColor = True
		Me.edIdelab.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
		Me.edIdelab.Properties.MaxLength = 9
		Me.edIdelab.RightToLeft = System.Windows.Forms.RightToLeft.No
		Me.edIdelab.Size = New System.Drawing.Size(89, 20)
		Me.edIdelab.TabIndex = 61
		'
		'FRMEFDUPL
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.ClientSize = New System.Drawing.Size(655, 211)
		Me.Controls.Add(Me.pnControlli)
		Me.Controls.Add(Me.pnPulsanti)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "FRMEFDUPL"
		Me.Text = "DUPLICAZIONE SPESOMETRO"
		CType(Me.pnPulsanti, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnPulsanti.ResumeLayout(False)
		CType(Me.pnControlli, System.ComponentModel.ISupportInitialize).EndInit()
		Me.pnControlli.ResumeLayout(False)
		Me.pnControlli.PerformLayout()
		CType(Me.cbTipocom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.fmTipoComunicazione, System.ComponentModel.ISupportInitialize).EndInit()
		Me.fmTipoComunicazione.ResumeLayout(False)
		Me.fmTipoComunicazione.PerformLayout()
		CType(Me.edProtcom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.edProtdoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.edDescriz.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.edIdelab.Properties, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub

End Class

Partial Class FRMEFNUSP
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

	Public WithEvents pnControlli As SytaVan.NTSPanel
	Public WithEvents pnPulsanti As SytaVan.NTSPanel
	Public WithEvents cmdAnnulla As SytaVan.NTSButton
	Public WithEvents cmdOk As SytaVan.NTSButton
	Public WithEvents fmTipoComunicazione As SytaVan.NTSGroupBox
	Public WithEvents lbIdelab As SytaVan.NTSLabel
	Public WithEvents edIdelab As SytaVan.NTSTextBoxNum
	Public WithEvents lbDEscriz As SytaVan.NTSLabel
	Public WithEvents edDescriz As SytaVan.NTSTextBoxStr
	Public WithEvents lbAnno As SytaVan.NTSLabel
	Public WithEvents edAnno As SytaVan.NTSTextBoxNum
    Public WithEvents cbMeseBL As SytaVan.NTSComboBox
	Public WithEvents cbTipocom As SytaVan.NTSComboBox
    Public WithEvents lbProtcom As SytaVan.NTSLabel
    Public WithEvents edProtdoc As SytaVan.NTSTextBoxNum
    Public WithEvents lbProtdoc As SytaVan.NTSLabel
    Public WithEvents fmQuadriDaCompilare As SytaVan.NTSGroupBox
	Public WithEvents opFormatoA As SytaVan.NTSRadioButton
	Public WithEvents opFormatoB As SytaVan.NTSRadioButton
    Public WithEvents ckSpesometro As SytaVan.NTSCheckBox
    Public WithEvents ckBlackList As SytaVan.NTSCheckBox
    Public WithEvents ckAcquistiRSM As SytaVan.NTSCheckBox
    Public WithEvents fmArrotondamenti As SytaVan.NTSGroupBox
    Public WithEvents ckArrotondamentiDifetto As SytaVan.NTSCheckBox
    Public WithEvents fmOpzioniEstrazione As SytaVan.NTSGroupBox
	Public WithEvents lbUsa1 As SytaVan.NTSLabel
	Public WithEvents opUsa1 As SytaVan.NTSRadioButton
    Public WithEvents opUsa0 As SytaVan.NTSRadioButton
    Public WithEvents cbMese As SytaVan.NTSComboBox
    Public WithEvents lbTipocom As SytaVan.NTSLabel
    Public WithEvents cbMeseAnnullamento As SytaVan.NTSComboBox
    Public WithEvents edProtcom As SytaVan.NTSTextBoxStr
    Public WithEvents ckVenditeRSM As SytaVan.NTSCheckBox
    Public WithEvents lbVenditeRSM As SytaVan.NTSLabel
    Public WithEvents ckTurismo As SytaVan.NTSCheckBox

    Private Sub InitializeComponent()
        Me.pnControlli = New SytaVan.NTSPanel
        Me.lbTipocom = New SytaVan.NTSLabel
        Me.pnPulsanti = New SytaVan.NTSPanel
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.cmdOk = New SytaVan.NTSButton
        Me.fmOpzioniEstrazione = New SytaVan.NTSGroupBox
        Me.lbUsa1 = New SytaVan.NTSLabel
        Me.opUsa1 = New SytaVan.NTSRadioButton
        Me.opUsa0 = New SytaVan.NTSRadioButton
        Me.fmArrotondamenti = New SytaVan.NTSGroupBox
        Me.ckArrotondamentiDifetto = New SytaVan.NTSCheckBox
        Me.cbTipocom = New SytaVan.NTSComboBox
        Me.fmQuadriDaCompilare = New SytaVan.NTSGroupBox
        Me.lbVenditeRSM = New SytaVan.NTSLabel
        Me.ckVenditeRSM = New SytaVan.NTSCheckBox
        Me.opFormatoB = New SytaVan.NTSRadioButton
        Me.cbMese = New SytaVan.NTSComboBox
        Me.opFormatoA = New SytaVan.NTSRadioButton
        Me.ckAcquistiRSM = New SytaVan.NTSCheckBox
        Me.cbMeseBL = New SytaVan.NTSComboBox
        Me.ckBlackList = New SytaVan.NTSCheckBox
        Me.ckSpesometro = New SytaVan.NTSCheckBox
        Me.lbAnno = New SytaVan.NTSLabel
        Me.edAnno = New SytaVan.NTSTextBoxNum
        Me.lbDEscriz = New SytaVan.NTSLabel
        Me.edDescriz = New SytaVan.NTSTextBoxStr
        Me.lbIdelab = New SytaVan.NTSLabel
        Me.edIdelab = New SytaVan.NTSTextBoxNum
        Me.fmTipoComunicazione = New SytaVan.NTSGroupBox
        Me.edProtcom = New SytaVan.NTSTextBoxStr
        Me.cbMeseAnnullamento = New SytaVan.NTSComboBox
        Me.edProtdoc = New SytaVan.NTSTextBoxNum
        Me.lbProtdoc = New SytaVan.NTSLabel
        Me.lbProtcom = New SytaVan.NTSLabel
        Me.ckTurismo = New SytaVan.NTSCheckBox
        CType(Me.pnControlli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnControlli.SuspendLayout()
        CType(Me.pnPulsanti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnPulsanti.SuspendLayout()
        CType(Me.fmOpzioniEstrazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmOpzioniEstrazione.SuspendLayout()
        CType(Me.opUsa1.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.opUsa0.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmArrotondamenti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmArrotondamenti.SuspendLayout()
        CType(Me.ckArrotondamentiDifetto.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbTipocom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmQuadriDaCompilare, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmQuadriDaCompilare.SuspendLayout()
        CType(Me.ckVenditeRSM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.opFormatoB.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMese.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.opFormatoA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckAcquistiRSM.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMeseBL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckBlackList.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckSpesometro.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAnno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edDescriz.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edIdelab.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmTipoComunicazione, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmTipoComunicazione.SuspendLayout()
        CType(Me.edProtcom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cbMeseAnnullamento.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edProtdoc.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckTurismo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'pnControlli
        '
        Me.pnControlli.AllowDrop = True
        Me.pnControlli.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnControlli.Appearance.Options.UseBackColor = True
        Me.pnControlli.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnControlli.Controls.Add(Me.lbTipocom)
        Me.pnControlli.Controls.Add(Me.pnPulsanti)
        Me.pnControlli.Controls.Add(Me.fmOpzioniEstrazione)
        Me.pnControlli.Controls.Add(Me.fmArrotondamenti)
        Me.pnControlli.Controls.Add(Me.cbTipocom)
        Me.pnControlli.Controls.Add(Me.fmQuadriDaCompilare)
        Me.pnControlli.Controls.Add(Me.lbAnno)
        Me.pnControlli.Controls.Add(Me.edAnno)
        Me.pnControlli.Controls.Add(Me.lbDEscriz)
        Me.pnControlli.Controls.Add(Me.edDescriz)
        Me.pnControlli.Controls.Add(Me.lbIdelab)
        Me.pnControlli.Controls.Add(Me.edIdelab)
        Me.pnControlli.Controls.Add(Me.fmTipoComunicazione)
        Me.pnControlli.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnControlli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnControlli.Location = New System.Drawing.Point(0, 0)
        Me.pnControlli.Name = "pnControlli"
        Me.pnControlli.NTSActiveTrasparency = True
        Me.pnControlli.Size = New System.Drawing.Size(653, 487)
        Me.pnControlli.TabIndex = 10
        Me.pnControlli.Text = "NtsPanel1"
        '
        'lbTipocom
        '
        Me.lbTipocom.AutoSize = True
        Me.lbTipocom.BackColor = System.Drawing.Color.Transparent
        Me.lbTipocom.Location = New System.Drawing.Point(23, 84)
        Me.lbTipocom.Name = "lbTipocom"
        Me.lbTipocom.NTSDbField = ""
        Me.lbTipocom.Size = New System.Drawing.Size(120, 13)
        Me.lbTipocom.TabIndex = 68
        Me.lbTipocom.Text = "TIPO COMUNICAZIONE"
        Me.lbTipocom.Tooltip = ""
        Me.lbTipocom.UseMnemonic = False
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
        Me.pnPulsanti.Location = New System.Drawing.Point(0, 450)
        Me.pnPulsanti.Name = "pnPulsanti"
        Me.pnPulsanti.NTSActiveTrasparency = True
        Me.pnPulsanti.Size = New System.Drawing.Size(653, 37)
        Me.pnPulsanti.TabIndex = 11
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
        'fmOpzioniEstrazione
        '
        Me.fmOpzioniEstrazione.AllowDrop = True
        Me.fmOpzioniEstrazione.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmOpzioniEstrazione.Appearance.Options.UseBackColor = True
        Me.fmOpzioniEstrazione.Controls.Add(Me.lbUsa1)
        Me.fmOpzioniEstrazione.Controls.Add(Me.opUsa1)
        Me.fmOpzioniEstrazione.Controls.Add(Me.opUsa0)
        Me.fmOpzioniEstrazione.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmOpzioniEstrazione.Location = New System.Drawing.Point(15, 359)
        Me.fmOpzioniEstrazione.Name = "fmOpzioniEstrazione"
        Me.fmOpzioniEstrazione.Size = New System.Drawing.Size(626, 88)
        Me.fmOpzioniEstrazione.TabIndex = 654
        Me.fmOpzioniEstrazione.Text = "Opzioni di estrazione (valida SOLO per Spesometro)"
        '
        'lbUsa1
        '
        Me.lbUsa1.AutoSize = True
        Me.lbUsa1.BackColor = System.Drawing.Color.Transparent
        Me.lbUsa1.Location = New System.Drawing.Point(37, 62)
        Me.lbUsa1.Name = "lbUsa1"
        Me.lbUsa1.NTSDbField = ""
        Me.lbUsa1.Size = New System.Drawing.Size(577, 13)
        Me.lbUsa1.TabIndex = 549
        Me.lbUsa1.Text = "(N.B.: detta colonna, per tutti i codici Iva utilizzati, deve essere preventivame" & _
            "nte impostata con un valore significativo)"
        Me.lbUsa1.Tooltip = ""
        Me.lbUsa1.UseMnemonic = False
        '
        'opUsa1
        '
        Me.opUsa1.Cursor = System.Windows.Forms.Cursors.Default
        Me.opUsa1.Location = New System.Drawing.Point(19, 42)
        Me.opUsa1.Name = "opUsa1"
        Me.opUsa1.NTSCheckValue = "S"
        Me.opUsa1.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opUsa1.Properties.Appearance.Options.UseBackColor = True
        Me.opUsa1.Properties.Caption = "Usa le impostazioni della tabella dei codici Iva (colonna 'Elenchi Iva')"
        Me.opUsa1.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opUsa1.Size = New System.Drawing.Size(352, 19)
        Me.opUsa1.TabIndex = 50
        '
        'opUsa0
        '
        Me.opUsa0.Cursor = System.Windows.Forms.Cursors.Default
        Me.opUsa0.EditValue = True
        Me.opUsa0.Location = New System.Drawing.Point(19, 22)
        Me.opUsa0.Name = "opUsa0"
        Me.opUsa0.NTSCheckValue = "S"
        Me.opUsa0.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opUsa0.Properties.Appearance.Options.UseBackColor = True
        Me.opUsa0.Properties.Caption = "Usa le impostazioni della tabella dei codici &Iva (colonne 'Tipo Iva' e 'Esente " & _
            "pro-rata')"
        Me.opUsa0.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opUsa0.Size = New System.Drawing.Size(435, 19)
        Me.opUsa0.TabIndex = 49
        '
        'fmArrotondamenti
        '
        Me.fmArrotondamenti.AllowDrop = True
        Me.fmArrotondamenti.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmArrotondamenti.Appearance.Options.UseBackColor = True
        Me.fmArrotondamenti.Controls.Add(Me.ckArrotondamentiDifetto)
        Me.fmArrotondamenti.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmArrotondamenti.Location = New System.Drawing.Point(15, 324)
        Me.fmArrotondamenti.Name = "fmArrotondamenti"
        Me.fmArrotondamenti.ShowCaption = False
        Me.fmArrotondamenti.Size = New System.Drawing.Size(403, 29)
        Me.fmArrotondamenti.TabIndex = 652
        '
        'ckArrotondamentiDifetto
        '
        Me.ckArrotondamentiDifetto.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckArrotondamentiDifetto.EditValue = True
        Me.ckArrotondamentiDifetto.Location = New System.Drawing.Point(8, 5)
        Me.ckArrotondamentiDifetto.Name = "ckArrotondamentiDifetto"
        Me.ckArrotondamentiDifetto.NTSCheckValue = "S"
        Me.ckArrotondamentiDifetto.NTSUnCheckValue = "N"
        Me.ckArrotondamentiDifetto.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckArrotondamentiDifetto.Properties.Appearance.Options.UseBackColor = True
        Me.ckArrotondamentiDifetto.Properties.Caption = "Usa arrotondamenti per difetto (troncamento) "
        Me.ckArrotondamentiDifetto.Size = New System.Drawing.Size(248, 19)
        Me.ckArrotondamentiDifetto.TabIndex = 659
        '
        'cbTipocom
        '
        Me.cbTipocom.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbTipocom.DataSource = Nothing
        Me.cbTipocom.DisplayMember = ""
        Me.cbTipocom.Location = New System.Drawing.Point(154, 81)
        Me.cbTipocom.Name = "cbTipocom"
        Me.cbTipocom.NTSDbField = ""
        Me.cbTipocom.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbTipocom.Properties.Appearance.Options.UseBackColor = True
        Me.cbTipocom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbTipocom.Properties.DropDownRows = 30
        Me.cbTipocom.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbTipocom.SelectedValue = ""
        Me.cbTipocom.Size = New System.Drawing.Size(134, 20)
        Me.cbTipocom.TabIndex = 63
        Me.cbTipocom.ValueMember = ""
        '
        'fmQuadriDaCompilare
        '
        Me.fmQuadriDaCompilare.AllowDrop = True
        Me.fmQuadriDaCompilare.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmQuadriDaCompilare.Appearance.Options.UseBackColor = True
        Me.fmQuadriDaCompilare.Controls.Add(Me.ckTurismo)
        Me.fmQuadriDaCompilare.Controls.Add(Me.lbVenditeRSM)
        Me.fmQuadriDaCompilare.Controls.Add(Me.ckVenditeRSM)
        Me.fmQuadriDaCompilare.Controls.Add(Me.opFormatoB)
        Me.fmQuadriDaCompilare.Controls.Add(Me.cbMese)
        Me.fmQuadriDaCompilare.Controls.Add(Me.opFormatoA)
        Me.fmQuadriDaCompilare.Controls.Add(Me.ckAcquistiRSM)
        Me.fmQuadriDaCompilare.Controls.Add(Me.cbMeseBL)
        Me.fmQuadriDaCompilare.Controls.Add(Me.ckBlackList)
        Me.fmQuadriDaCompilare.Controls.Add(Me.ckSpesometro)
        Me.fmQuadriDaCompilare.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmQuadriDaCompilare.Location = New System.Drawing.Point(15, 161)
        Me.fmQuadriDaCompilare.Name = "fmQuadriDaCompilare"
        Me.fmQuadriDaCompilare.Size = New System.Drawing.Size(626, 157)
        Me.fmQuadriDaCompilare.TabIndex = 64
        Me.fmQuadriDaCompilare.Text = " DATI DA COMUNICARE"
        '
        'lbVenditeRSM
        '
        Me.lbVenditeRSM.AutoSize = True
        Me.lbVenditeRSM.BackColor = System.Drawing.Color.Transparent
        Me.lbVenditeRSM.Location = New System.Drawing.Point(321, 47)
        Me.lbVenditeRSM.Name = "lbVenditeRSM"
        Me.lbVenditeRSM.NTSDbField = ""
        Me.lbVenditeRSM.Size = New System.Drawing.Size(303, 13)
        Me.lbVenditeRSM.TabIndex = 678
        Me.lbVenditeRSM.Text = "(*) Deselezionare se vendite già comunicate sui modelli INTRA"
        Me.lbVenditeRSM.Tooltip = ""
        Me.lbVenditeRSM.UseMnemonic = False
        '
        'ckVenditeRSM
        '
        Me.ckVenditeRSM.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckVenditeRSM.EditValue = True
        Me.ckVenditeRSM.Location = New System.Drawing.Point(321, 25)
        Me.ckVenditeRSM.Name = "ckVenditeRSM"
        Me.ckVenditeRSM.NTSCheckValue = "S"
        Me.ckVenditeRSM.NTSUnCheckValue = "N"
        Me.ckVenditeRSM.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckVenditeRSM.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ckVenditeRSM.Properties.Appearance.Options.UseBackColor = True
        Me.ckVenditeRSM.Properties.Appearance.Options.UseFont = True
        Me.ckVenditeRSM.Properties.Caption = "Estrarre anche vendite a RSM (*)"
        Me.ckVenditeRSM.Size = New System.Drawing.Size(200, 19)
        Me.ckVenditeRSM.TabIndex = 677
        '
        'opFormatoB
        '
        Me.opFormatoB.Cursor = System.Windows.Forms.Cursors.Default
        Me.opFormatoB.Enabled = False
        Me.opFormatoB.Location = New System.Drawing.Point(29, 65)
        Me.opFormatoB.Name = "opFormatoB"
        Me.opFormatoB.NTSCheckValue = "S"
        Me.opFormatoB.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opFormatoB.Properties.Appearance.Options.UseBackColor = True
        Me.opFormatoB.Properties.Caption = "Dati analitici"
        Me.opFormatoB.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opFormatoB.Size = New System.Drawing.Size(95, 19)
        Me.opFormatoB.TabIndex = 50
        '
        'cbMese
        '
        Me.cbMese.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cbMese.DataSource = Nothing
        Me.cbMese.DisplayMember = ""
        Me.cbMese.Enabled = False
        Me.cbMese.Location = New System.Drawing.Point(178, 130)
        Me.cbMese.Name = "cbMese"
        Me.cbMese.NTSDbField = ""
        Me.cbMese.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbMese.Properties.Appearance.Options.UseBackColor = True
        Me.cbMese.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbMese.Properties.DropDownRows = 30
        Me.cbMese.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbMese.SelectedValue = ""
        Me.cbMese.Size = New System.Drawing.Size(215, 20)
        Me.cbMese.TabIndex = 676
        Me.cbMese.ValueMember = ""
        '
        'opFormatoA
        '
        Me.opFormatoA.Cursor = System.Windows.Forms.Cursors.Default
        Me.opFormatoA.EditValue = True
        Me.opFormatoA.Enabled = False
        Me.opFormatoA.Location = New System.Drawing.Point(29, 45)
        Me.opFormatoA.Name = "opFormatoA"
        Me.opFormatoA.NTSCheckValue = "S"
        Me.opFormatoA.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opFormatoA.Properties.Appearance.Options.UseBackColor = True
        Me.opFormatoA.Properties.Caption = "Dati aggregati"
        Me.opFormatoA.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opFormatoA.Size = New System.Drawing.Size(95, 19)
        Me.opFormatoA.TabIndex = 49
        '
        'ckAcquistiRSM
        '
        Me.ckAcquistiRSM.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckAcquistiRSM.Location = New System.Drawing.Point(8, 131)
        Me.ckAcquistiRSM.Name = "ckAcquistiRSM"
        Me.ckAcquistiRSM.NTSCheckValue = "S"
        Me.ckAcquistiRSM.NTSUnCheckValue = "N"
        Me.ckAcquistiRSM.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckAcquistiRSM.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ckAcquistiRSM.Properties.Appearance.Options.UseBackColor = True
        Me.ckAcquistiRSM.Properties.Appearance.Options.UseFont = True
        Me.ckAcquistiRSM.Properties.Caption = "ACQUISTI SAN MARINO"
        Me.ckAcquistiRSM.Size = New System.Drawing.Size(155, 19)
        Me.ckAcquistiRSM.TabIndex = 673
        '
        'cbMeseBL
        '
        Me.cbMeseBL.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbMeseBL.DataSource = Nothing
        Me.cbMeseBL.DisplayMember = ""
        Me.cbMeseBL.Enabled = False
        Me.cbMeseBL.Location = New System.Drawing.Point(178, 107)
        Me.cbMeseBL.Name = "cbMeseBL"
        Me.cbMeseBL.NTSDbField = ""
        Me.cbMeseBL.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbMeseBL.Properties.Appearance.Options.UseBackColor = True
        Me.cbMeseBL.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbMeseBL.Properties.DropDownRows = 30
        Me.cbMeseBL.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbMeseBL.SelectedValue = ""
        Me.cbMeseBL.Size = New System.Drawing.Size(215, 20)
        Me.cbMeseBL.TabIndex = 62
        Me.cbMeseBL.ValueMember = ""
        '
        'ckBlackList
        '
        Me.ckBlackList.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckBlackList.Location = New System.Drawing.Point(8, 108)
        Me.ckBlackList.Name = "ckBlackList"
        Me.ckBlackList.NTSCheckValue = "S"
        Me.ckBlackList.NTSUnCheckValue = "N"
        Me.ckBlackList.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckBlackList.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ckBlackList.Properties.Appearance.Options.UseBackColor = True
        Me.ckBlackList.Properties.Appearance.Options.UseFont = True
        Me.ckBlackList.Properties.Caption = "BLACK LIST"
        Me.ckBlackList.Size = New System.Drawing.Size(85, 19)
        Me.ckBlackList.TabIndex = 662
        '
        'ckSpesometro
        '
        Me.ckSpesometro.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSpesometro.Location = New System.Drawing.Point(8, 25)
        Me.ckSpesometro.Name = "ckSpesometro"
        Me.ckSpesometro.NTSCheckValue = "S"
        Me.ckSpesometro.NTSUnCheckValue = "N"
        Me.ckSpesometro.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckSpesometro.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ckSpesometro.Properties.Appearance.Options.UseBackColor = True
        Me.ckSpesometro.Properties.Appearance.Options.UseFont = True
        Me.ckSpesometro.Properties.Caption = "SPESOMETRO"
        Me.ckSpesometro.Size = New System.Drawing.Size(98, 19)
        Me.ckSpesometro.TabIndex = 657
        '
        'lbAnno
        '
        Me.lbAnno.AutoSize = True
        Me.lbAnno.BackColor = System.Drawing.Color.Transparent
        Me.lbAnno.Location = New System.Drawing.Point(12, 59)
        Me.lbAnno.Name = "lbAnno"
        Me.lbAnno.NTSDbField = ""
        Me.lbAnno.Size = New System.Drawing.Size(32, 13)
        Me.lbAnno.TabIndex = 60
        Me.lbAnno.Text = "Anno"
        Me.lbAnno.Tooltip = ""
        Me.lbAnno.UseMnemonic = False
        '
        'edAnno
        '
        Me.edAnno.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAnno.EditValue = "2012"
        Me.edAnno.Location = New System.Drawing.Point(105, 56)
        Me.edAnno.Name = "edAnno"
        Me.edAnno.NTSDbField = ""
        Me.edAnno.NTSFormat = "0"
        Me.edAnno.NTSForzaVisZoom = False
        Me.edAnno.NTSOldValue = "2012"
        Me.edAnno.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAnno.Properties.Appearance.Options.UseBackColor = True
        Me.edAnno.Properties.Appearance.Options.UseTextOptions = True
        Me.edAnno.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edAnno.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAnno.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAnno.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edAnno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAnno.Size = New System.Drawing.Size(56, 20)
        Me.edAnno.TabIndex = 61
        '
        'lbDEscriz
        '
        Me.lbDEscriz.AutoSize = True
        Me.lbDEscriz.BackColor = System.Drawing.Color.Transparent
        Me.lbDEscriz.Location = New System.Drawing.Point(12, 37)
        Me.lbDEscriz.Name = "lbDEscriz"
        Me.lbDEscriz.NTSDbField = ""
        Me.lbDEscriz.Size = New System.Drawing.Size(61, 13)
        Me.lbDEscriz.TabIndex = 59
        Me.lbDEscriz.Text = "Descrizione"
        Me.lbDEscriz.Tooltip = ""
        Me.lbDEscriz.UseMnemonic = False
        '
        'edDescriz
        '
        Me.edDescriz.Cursor = System.Windows.Forms.Cursors.Default
        Me.edDescriz.Location = New System.Drawing.Point(105, 34)
        Me.edDescriz.Name = "edDescriz"
        Me.edDescriz.NTSDbField = ""
        Me.edDescriz.NTSForzaVisZoom = False
        Me.edDescriz.NTSOldValue = ""
        Me.edDescriz.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edDescriz.Properties.Appearance.Options.UseBackColor = True
        Me.edDescriz.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edDescriz.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edDescriz.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edDescriz.Properties.MaxLength = 65536
        Me.edDescriz.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edDescriz.Size = New System.Drawing.Size(536, 20)
        Me.edDescriz.TabIndex = 58
        '
        'lbIdelab
        '
        Me.lbIdelab.AutoSize = True
        Me.lbIdelab.BackColor = System.Drawing.Color.Transparent
        Me.lbIdelab.Location = New System.Drawing.Point(12, 15)
        Me.lbIdelab.Name = "lbIdelab"
        Me.lbIdelab.NTSDbField = ""
        Me.lbIdelab.Size = New System.Drawing.Size(83, 13)
        Me.lbIdelab.TabIndex = 9
        Me.lbIdelab.Text = "N° Elaborazione"
        Me.lbIdelab.Tooltip = ""
        Me.lbIdelab.UseMnemonic = False
        '
        'edIdelab
        '
        Me.edIdelab.Cursor = System.Windows.Forms.Cursors.Default
        Me.edIdelab.EditValue = "0"
        Me.edIdelab.Enabled = False
        Me.edIdelab.Location = New System.Drawing.Point(105, 12)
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
        Me.edIdelab.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edIdelab.Properties.MaxLength = 9
        Me.edIdelab.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edIdelab.Size = New System.Drawing.Size(89, 20)
        Me.edIdelab.TabIndex = 10
        '
        'fmTipoComunicazione
        '
        Me.fmTipoComunicazione.AllowDrop = True
        Me.fmTipoComunicazione.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmTipoComunicazione.Appearance.Options.UseBackColor = True
        Me.fmTipoComunicazione.Controls.Add(Me.edProtcom)
        Me.fmTipoComunicazione.Controls.Add(Me.cbMeseAnnullamento)
        Me.fmTipoComunicazione.Controls.Add(Me.edProtdoc)
        Me.fmTipoComunicazione.Controls.Add(Me.lbProtdoc)
        Me.fmTipoComunicazione.Controls.Add(Me.lbProtcom)
        Me.fmTipoComunicazione.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmTipoComunicazione.Location = New System.Drawing.Point(15, 91)
        Me.fmTipoComunicazione.Name = "fmTipoComunicazione"
        Me.fmTipoComunicazione.ShowCaption = False
        Me.fmTipoComunicazione.Size = New System.Drawing.Size(626, 65)
        Me.fmTipoComunicazione.TabIndex = 4
        '
        'edProtcom
        '
        Me.edProtcom.Cursor = System.Windows.Forms.Cursors.Default
        Me.edProtcom.EditValue = "0"
        Me.edProtcom.Enabled = False
        Me.edProtcom.Location = New System.Drawing.Point(251, 18)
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
        Me.edProtcom.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.edProtcom.Properties.MaxLength = 65536
        Me.edProtcom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edProtcom.Size = New System.Drawing.Size(142, 20)
        Me.edProtcom.TabIndex = 655
        '
        'cbMeseAnnullamento
        '
        Me.cbMeseAnnullamento.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbMeseAnnullamento.DataSource = Nothing
        Me.cbMeseAnnullamento.DisplayMember = ""
        Me.cbMeseAnnullamento.Enabled = False
        Me.cbMeseAnnullamento.Location = New System.Drawing.Point(399, 18)
        Me.cbMeseAnnullamento.Name = "cbMeseAnnullamento"
        Me.cbMeseAnnullamento.NTSDbField = ""
        Me.cbMeseAnnullamento.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.cbMeseAnnullamento.Properties.Appearance.Options.UseBackColor = True
        Me.cbMeseAnnullamento.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbMeseAnnullamento.Properties.DropDownRows = 30
        Me.cbMeseAnnullamento.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbMeseAnnullamento.SelectedValue = ""
        Me.cbMeseAnnullamento.Size = New System.Drawing.Size(215, 20)
        Me.cbMeseAnnullamento.TabIndex = 68
        Me.cbMeseAnnullamento.ValueMember = ""
        Me.cbMeseAnnullamento.Visible = False
        '
        'edProtdoc
        '
        Me.edProtdoc.Cursor = System.Windows.Forms.Cursors.Default
        Me.edProtdoc.EditValue = "0"
        Me.edProtdoc.Enabled = False
        Me.edProtdoc.Location = New System.Drawing.Point(304, 40)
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
        Me.edProtdoc.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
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
        'ckTurismo
        '
        Me.ckTurismo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckTurismo.Location = New System.Drawing.Point(8, 85)
        Me.ckTurismo.Name = "ckTurismo"
        Me.ckTurismo.NTSCheckValue = "S"
        Me.ckTurismo.NTSUnCheckValue = "N"
        Me.ckTurismo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckTurismo.Properties.Appearance.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.ckTurismo.Properties.Appearance.Options.UseBackColor = True
        Me.ckTurismo.Properties.Appearance.Options.UseFont = True
        Me.ckTurismo.Properties.Caption = "OPERAZIONI LEGATE AL TURISMO"
        Me.ckTurismo.Size = New System.Drawing.Size(216, 19)
        Me.ckTurismo.TabIndex = 679
        '
        'FRMEFNUSP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(653, 487)
        Me.Controls.Add(Me.pnControlli)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FRMEFNUSP"
        Me.Text = "DATI PER NUOVA ESTRAZIONE"
        CType(Me.pnControlli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnControlli.ResumeLayout(False)
        Me.pnControlli.PerformLayout()
        CType(Me.pnPulsanti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnPulsanti.ResumeLayout(False)
        CType(Me.fmOpzioniEstrazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmOpzioniEstrazione.ResumeLayout(False)
        Me.fmOpzioniEstrazione.PerformLayout()
        CType(Me.opUsa1.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.opUsa0.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmArrotondamenti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmArrotondamenti.ResumeLayout(False)
        Me.fmArrotondamenti.PerformLayout()
        CType(Me.ckArrotondamentiDifetto.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbTipocom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmQuadriDaCompilare, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmQuadriDaCompilare.ResumeLayout(False)
        Me.fmQuadriDaCompilare.PerformLayout()
        CType(Me.ckVenditeRSM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.opFormatoB.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMese.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.opFormatoA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckAcquistiRSM.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMeseBL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckBlackList.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckSpesometro.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edAnno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edDescriz.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edIdelab.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmTipoComunicazione, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmTipoComunicazione.ResumeLayout(False)
        Me.fmTipoComunicazione.PerformLayout()
        CType(Me.edProtcom.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cbMeseAnnullamento.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edProtdoc.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckTurismo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

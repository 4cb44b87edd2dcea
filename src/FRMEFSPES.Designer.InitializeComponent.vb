Partial Class FRMEFSPES
    Inherits FRM__CHIL

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    Private Sub InitializeComponent()

        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMEFSPES))
        Me.NtsBarManager1 = New SytaVan.NTSBarManager()
        Me.tlbMain = New SytaVan.NTSBar()
        Me.tlbNuovo = New SytaVan.NTSBarButtonItem()
        Me.tlbDuplica = New SytaVan.NTSBarButtonItem()
        Me.tlbApri = New SytaVan.NTSBarButtonItem()
        Me.tlbSalva = New SytaVan.NTSBarButtonItem()
        Me.tlbRipristina = New SytaVan.NTSBarButtonItem()
        Me.tlbCancella = New SytaVan.NTSBarButtonItem()
        Me.tlbInsQuadro = New SytaVan.NTSBarButtonItem()
        Me.tlbDelQuadro = New SytaVan.NTSBarButtonItem()
        Me.tlbZoom = New SytaVan.NTSBarButtonItem()
        Me.tlbTrovaPICF = New SytaVan.NTSBarButtonItem()
        Me.tlbRecordNuovo = New SytaVan.NTSBarButtonItem()
        Me.tlbRecordSalva = New SytaVan.NTSBarButtonItem()
        Me.tlbRecordRipristina = New SytaVan.NTSBarButtonItem()
        Me.tlbRecordCancella = New SytaVan.NTSBarButtonItem()
        Me.tlbSelAll = New SytaVan.NTSBarButtonItem()
        Me.tlbDesAll = New SytaVan.NTSBarButtonItem()
        Me.tlbAggAnagra = New SytaVan.NTSBarButtonItem()
        Me.tlbApriAnagra = New SytaVan.NTSBarButtonItem()
        Me.tlbApriPrinot = New SytaVan.NTSBarButtonItem()
        Me.tlbGeneraFile = New SytaVan.NTSBarButtonItem()
        Me.tlbStrumenti = New SytaVan.NTSBarSubItem()
        Me.tlbImpostaStampante = New SytaVan.NTSBarMenuItem()
        Me.tlbConsRigheAZero = New SytaVan.NTSBarButtonItem()
        Me.tlbRegistrazioniEscluse = New SytaVan.NTSBarMenuItem()
        Me.tlbStampaVideo = New SytaVan.NTSBarButtonItem()
        Me.tlbStampa = New SytaVan.NTSBarButtonItem()
        Me.tlbGuida = New SytaVan.NTSBarButtonItem()
        Me.tlbEsci = New SytaVan.NTSBarButtonItem()
        Me.BarDockControl1 = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl()
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl()
        Me.NtsBarMenuItem1 = New SytaVan.NTSBarMenuItem()
        Me.NtsBarMenuItem2 = New SytaVan.NTSBarMenuItem()
        Me.NtsBarMenuItem3 = New SytaVan.NTSBarMenuItem()
        Me.NtsBarMenuItem4 = New SytaVan.NTSBarMenuItem()
        Me.NtsBarMenuItem5 = New SytaVan.NTSBarMenuItem()
        Me.NtsBarMenuItem6 = New SytaVan.NTSBarMenuItem()
        Me.NtsBarMenuItem7 = New SytaVan.NTSBarMenuItem()
        Me.NtsBarMenuItem8 = New SytaVan.NTSBarMenuItem()
        Me.NtsBarMenuItem9 = New SytaVan.NTSBarMenuItem()
        Me.NtsBarMenuItem10 = New SytaVan.NTSBarMenuItem()
        Me.NtsBarMenuItem11 = New SytaVan.NTSBarMenuItem()
        Me.tlbRestoreMsg = New SytaVan.NTSBarMenuItem()
        Me.pnSpes = New SytaVan.NTSPanel()
        Me.pnGriglia = New SytaVan.NTSPanel()
        Me.grRighe = New SytaVan.NTSGrid()
        Me.grvRighe = New SytaVan.NTSGridView()
        Me.xx_sel = New SytaVan.NTSGridColumn()
        Me.sp_insmanuale = New SytaVan.NTSGridColumn()
        Me.sp_progr = New SytaVan.NTSGridColumn()
        Me.sp_quadro = New SytaVan.NTSGridColumn()
        Me.sp_conto = New SytaVan.NTSGridColumn()
        Me.xx_descr1 = New SytaVan.NTSGridColumn()
        Me.sp_pariva = New SytaVan.NTSGridColumn()
        Me.sp_codfis = New SytaVan.NTSGridColumn()
        Me.sp_riepilogativo = New SytaVan.NTSGridColumn()
        Me.sp_tipmov = New SytaVan.NTSGridColumn()
        Me.sp_tipdoc = New SytaVan.NTSGridColumn()
        Me.sp_datdoc = New SytaVan.NTSGridColumn()
        Me.sp_datreg = New SytaVan.NTSGridColumn()
        Me.sp_alfdoc = New SytaVan.NTSGridColumn()
        Me.sp_numdoc = New SytaVan.NTSGridColumn()
        Me.sp_ivanonesp = New SytaVan.NTSGridColumn()
        Me.sp_revcharge = New SytaVan.NTSGridColumn()
        Me.sp_autfatt = New SytaVan.NTSGridColumn()
        Me.sp_nolleas = New SytaVan.NTSGridColumn()
        Me.sp_imponibatt = New SytaVan.NTSGridColumn()
        Me.sp_impostaatt = New SytaVan.NTSGridColumn()
        Me.sp_ivanonespatt = New SytaVan.NTSGridColumn()
        Me.sp_impserv = New SytaVan.NTSGridColumn()
        Me.sp_imponibvaratt = New SytaVan.NTSGridColumn()
        Me.sp_impvaratt = New SytaVan.NTSGridColumn()
        Me.sp_imponibpass = New SytaVan.NTSGridColumn()
        Me.sp_impostapass = New SytaVan.NTSGridColumn()
        Me.sp_ivanonesppass = New SytaVan.NTSGridColumn()
        Me.sp_imponibvarpass = New SytaVan.NTSGridColumn()
        Me.sp_impvarpass = New SytaVan.NTSGridColumn()
        Me.sp_tipopbl = New SytaVan.NTSGridColumn()
        Me.sp_datregpn = New SytaVan.NTSGridColumn()
        Me.sp_numregpn = New SytaVan.NTSGridColumn()
        Me.sp_opattiveman = New SytaVan.NTSGridColumn()
        Me.sp_oppassiveman = New SytaVan.NTSGridColumn()
        Me.sp_ftfg = New SytaVan.NTSGridColumn()
        Me.pnFiller = New SytaVan.NTSPanel()
        Me.lbFiller = New SytaVan.NTSLabel()
        Me.grTestate = New SytaVan.NTSGrid()
        Me.grvTestate = New SytaVan.NTSGridView()
        Me.xxx_sel = New SytaVan.NTSGridColumn()
        Me.spt_quadro = New SytaVan.NTSGridColumn()
        Me.spt_tipopbl = New SytaVan.NTSGridColumn()
        Me.spt_idencf = New SytaVan.NTSGridColumn()
        Me.spt_tipoconto = New SytaVan.NTSGridColumn()
        Me.spt_conto = New SytaVan.NTSGridColumn()
        Me.xx_conto = New SytaVan.NTSGridColumn()
        Me.spt_pariva = New SytaVan.NTSGridColumn()
        Me.spt_codfis = New SytaVan.NTSGridColumn()
        Me.spt_cognome = New SytaVan.NTSGridColumn()
        Me.spt_nome = New SytaVan.NTSGridColumn()
        Me.spt_ragsoc = New SytaVan.NTSGridColumn()
        Me.spt_datnasc = New SytaVan.NTSGridColumn()
        Me.spt_comuest = New SytaVan.NTSGridColumn()
        Me.spt_provest = New SytaVan.NTSGridColumn()
        Me.spt_statestnasc = New SytaVan.NTSGridColumn()
        Me.spt_cittest = New SytaVan.NTSGridColumn()
        Me.spt_statest = New SytaVan.NTSGridColumn()
        Me.xx_desstat = New SytaVan.NTSGridColumn()
        Me.spt_indirest = New SytaVan.NTSGridColumn()
        Me.spt_idiva = New SytaVan.NTSGridColumn()
        Me.spt_imponibatt = New SytaVan.NTSGridColumn()
        Me.spt_impostaatt = New SytaVan.NTSGridColumn()
        Me.spt_ivanonespatt = New SytaVan.NTSGridColumn()
        Me.spt_impserv = New SytaVan.NTSGridColumn()
        Me.spt_imponibvaratt = New SytaVan.NTSGridColumn()
        Me.spt_impvaratt = New SytaVan.NTSGridColumn()
        Me.spt_imponibpass = New SytaVan.NTSGridColumn()
        Me.spt_impostapass = New SytaVan.NTSGridColumn()
        Me.spt_ivanonesppass = New SytaVan.NTSGridColumn()
        Me.spt_imponibvarpass = New SytaVan.NTSGridColumn()
        Me.spt_impvarpass = New SytaVan.NTSGridColumn()
        Me.xx_opattive = New SytaVan.NTSGridColumn()
        Me.xx_oppassive = New SytaVan.NTSGridColumn()
        Me.spt_picfok = New SytaVan.NTSGridColumn()
        Me.xx_opattiveman = New SytaVan.NTSGridColumn()
        Me.xx_oppassiveman = New SytaVan.NTSGridColumn()
        Me.pnTop = New SytaVan.NTSPanel()
        Me.lbTop = New SytaVan.NTSLabel()
        Me.pnQuadri = New SytaVan.NTSPanel()
        Me.fmFrame1 = New SytaVan.NTSGroupBox()
        Me.Label8 = New SytaVan.NTSLabel()
        Me.Label7 = New SytaVan.NTSLabel()
        Me.Label6 = New SytaVan.NTSLabel()
        Me.Label5 = New SytaVan.NTSLabel()
        Me.Label4 = New SytaVan.NTSLabel()
        Me.Label3 = New SytaVan.NTSLabel()
        Me.Label2 = New SytaVan.NTSLabel()
        Me.Label1 = New SytaVan.NTSLabel()
        Me.fmTU = New SytaVan.NTSGroupBox()
        Me.lbTU = New SytaVan.NTSLabel()
        Me.opTU = New SytaVan.NTSRadioButton()
        Me.fmSE = New SytaVan.NTSGroupBox()
        Me.lbSE = New SytaVan.NTSLabel()
        Me.opSE = New SytaVan.NTSRadioButton()
        Me.fmFN = New SytaVan.NTSGroupBox()
        Me.lbFN = New SytaVan.NTSLabel()
        Me.opFN = New SytaVan.NTSRadioButton()
        Me.fmDF = New SytaVan.NTSGroupBox()
        Me.lbDF = New SytaVan.NTSLabel()
        Me.opDF = New SytaVan.NTSRadioButton()
        Me.fmNR = New SytaVan.NTSGroupBox()
        Me.lbNR = New SytaVan.NTSLabel()
        Me.opNR = New SytaVan.NTSRadioButton()
        Me.fmNE = New SytaVan.NTSGroupBox()
        Me.lbNE = New SytaVan.NTSLabel()
        Me.opNE = New SytaVan.NTSRadioButton()
        Me.fmFR = New SytaVan.NTSGroupBox()
        Me.lbFR = New SytaVan.NTSLabel()
        Me.opFR = New SytaVan.NTSRadioButton()
        Me.fmFE = New SytaVan.NTSGroupBox()
        Me.lbFE = New SytaVan.NTSLabel()
        Me.opFE = New SytaVan.NTSRadioButton()
        Me.fmBL = New SytaVan.NTSGroupBox()
        Me.lbBl = New SytaVan.NTSLabel()
        Me.opBL = New SytaVan.NTSRadioButton()
        Me.fmSA = New SytaVan.NTSGroupBox()
        Me.lbSA = New SytaVan.NTSLabel()
        Me.opSA = New SytaVan.NTSRadioButton()
        Me.fmFA = New SytaVan.NTSGroupBox()
        Me.lbFa = New SytaVan.NTSLabel()
        Me.opFA = New SytaVan.NTSRadioButton()
        Me.pnTestata = New SytaVan.NTSPanel()
        Me.edDescr = New SytaVan.NTSTextBoxStr()
        Me.lbMese = New SytaVan.NTSLabel()
        Me.lbAnno = New SytaVan.NTSLabel()
        Me.lbIdelab = New SytaVan.NTSLabel()
        Me.fmFormato = New SytaVan.NTSGroupBox()
        Me.lbFormato = New SytaVan.NTSLabel()
        Me.opFormato = New SytaVan.NTSRadioButton()
        Me.fmTipocom = New SytaVan.NTSGroupBox()
        Me.lbTipocom = New SytaVan.NTSLabel()
        Me.opTipocom = New SytaVan.NTSRadioButton()
        Me.lbDescr = New SytaVan.NTSLabel()
        Me.lbStatus = New SytaVan.NTSLabel()
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnSpes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnSpes.SuspendLayout()
        CType(Me.pnGriglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGriglia.SuspendLayout()
        CType(Me.grRighe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvRighe, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnFiller, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnFiller.SuspendLayout()
        CType(Me.grTestate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvTestate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTop.SuspendLayout()
        CType(Me.pnQuadri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnQuadri.SuspendLayout()
        CType(Me.fmFrame1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmFrame1.SuspendLayout()
        CType(Me.fmTU, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmTU.SuspendLayout()
        CType(Me.opTU.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmSE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmSE.SuspendLayout()
        CType(Me.opSE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmFN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmFN.SuspendLayout()
        CType(Me.opFN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmDF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmDF.SuspendLayout()
        CType(Me.opDF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmNR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmNR.SuspendLayout()
        CType(Me.opNR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmNE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmNE.SuspendLayout()
        CType(Me.opNE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmFR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmFR.SuspendLayout()
        CType(Me.opFR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmFE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmFE.SuspendLayout()
        CType(Me.opFE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmBL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmBL.SuspendLayout()
        CType(Me.opBL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmSA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmSA.SuspendLayout()
        CType(Me.opSA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmFA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmFA.SuspendLayout()
        CType(Me.opFA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnTestata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTestata.SuspendLayout()
        CType(Me.edDescr.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmFormato, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmFormato.SuspendLayout()
        CType(Me.opFormato.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmTipocom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmTipocom.SuspendLayout()
        CType(Me.opTipocom.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'NtsBarManager1
        '
        Me.NtsBarManager1.AllowCustomization = False
        Me.NtsBarManager1.Bars.AddRange(New DevExpress.XtraBars.Bar() {Me.tlbMain})
        Me.NtsBarManager1.DockControls.Add(Me.BarDockControl1)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
        Me.NtsBarManager1.Form = Me
        Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.NtsBarMenuItem1, Me.NtsBarMenuItem2, Me.NtsBarMenuItem3, Me.NtsBarMenuItem4, Me.NtsBarMenuItem5, Me.NtsBarMenuItem6, Me.NtsBarMenuItem7, Me.NtsBarMenuItem8, Me.NtsBarMenuItem9, Me.NtsBarMenuItem10, Me.NtsBarMenuItem11, Me.tlbNuovo, Me.tlbGuida, Me.tlbEsci, Me.tlbApri, Me.tlbRestoreMsg, Me.tlbSalva, Me.tlbCancella, Me.tlbAggAnagra, Me.tlbApriPrinot, Me.tlbGeneraFile, Me.tlbRipristina, Me.tlbRecordNuovo, Me.tlbRecordSalva, Me.tlbRecordRipristina, Me.tlbRecordCancella, Me.tlbZoom, Me.tlbSelAll, Me.tlbDesAll, Me.tlbInsQuadro, Me.tlbDelQuadro, Me.tlbApriAnagra, Me.tlbStrumenti, Me.tlbConsRigheAZero, Me.tlbRegistrazioniEscluse, Me.tlbStampaVideo, Me.tlbStampa, Me.tlbImpostaStampante, Me.tlbDuplica, Me.tlbTrovaPICF})
        Me.NtsBarManager1.MaxItemId = 79
        '
        'tlbMain
        '
        Me.tlbMain.BarName = "tlbMain"
        Me.tlbMain.DockCol = 0
        Me.tlbMain.DockRow = 0
        Me.tlbMain.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.tlbMain.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbNuovo), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDuplica), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbApri), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSalva), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRipristina), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbCancella), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbInsQuadro, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDelQuadro), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbZoom, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbTrovaPICF), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRecordNuovo, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRecordSalva), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRecordRipristina), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRecordCancella), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbSelAll, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbDesAll), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbAggAnagra, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbApriAnagra), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbApriPrinot), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbGeneraFile, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStrumenti, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStampaVideo, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbStampa), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbGuida, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbEsci)})
        Me.tlbMain.OptionsBar.AllowQuickCustomization = False
        Me.tlbMain.OptionsBar.DisableClose = True
        Me.tlbMain.OptionsBar.DrawDragBorder = False
        Me.tlbMain.OptionsBar.UseWholeRow = True
        Me.tlbMain.Text = "tlbMain"
        '
        'tlbNuovo
        '
        Me.tlbNuovo.Caption = "Nuovo"
        Me.tlbNuovo.Glyph = CType(resources.GetObject("tlbNuovo.Glyph"), System.Drawing.Image)
        Me.tlbNuovo.Id = 44
        Me.tlbNuovo.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F2)
        Me.tlbNuovo.Name = "tlbNuovo"
        Me.tlbNuovo.Visible = True
        '
        'tlbDuplica
        '
        Me.tlbDuplica.Caption = "Duplica"
        Me.tlbDuplica.Glyph = CType(resources.GetObject("tlbDuplica.Glyph"), System.Drawing.Image)
        Me.tlbDuplica.Id = 76
        Me.tlbDuplica.Name = "tlbDuplica"
        Me.tlbDuplica.Visible = True
        '
        'tlbApri
        '
        Me.tlbApri.Caption = "Apri"
        Me.tlbApri.Glyph = CType(resources.GetObject("tlbApri.Glyph"), System.Drawing.Image)
        Me.tlbApri.Id = 51
        Me.tlbApri.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F3)
        Me.tlbApri.Name = "tlbApri"
        Me.tlbApri.Visible = True
        '
        'tlbSalva
        '
        Me.tlbSalva.Caption = "Salva"
        Me.tlbSalva.Glyph = CType(resources.GetObject("tlbSalva.Glyph"), System.Drawing.Image)
        Me.tlbSalva.Id = 53
        Me.tlbSalva.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F9)
        Me.tlbSalva.Name = "tlbSalva"
        Me.tlbSalva.Visible = True
        '
        'tlbRipristina
        '
        Me.tlbRipristina.Caption = "Ripristina"
        Me.tlbRipristina.Glyph = CType(resources.GetObject("tlbRipristina.Glyph"), System.Drawing.Image)
        Me.tlbRipristina.Id = 58
        Me.tlbRipristina.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F8)
        Me.tlbRipristina.Name = "tlbRipristina"
        Me.tlbRipristina.Visible = True
        '
        'tlbCancella
        '
        Me.tlbCancella.Caption = "Cancella"
        Me.tlbCancella.Glyph = CType(resources.GetObject("tlbCancella.Glyph"), System.Drawing.Image)
        Me.tlbCancella.Id = 54
        Me.tlbCancella.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F4)
        Me.tlbCancella.Name = "tlbCancella"
        Me.tlbCancella.Visible = True
        '
        'tlbInsQuadro
        '
        Me.tlbInsQuadro.Caption = "Inserisci quadro"
        Me.tlbInsQuadro.Glyph = CType(resources.GetObject("tlbInsQuadro.Glyph"), System.Drawing.Image)
        Me.tlbInsQuadro.Id = 66
        Me.tlbInsQuadro.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys))
        Me.tlbInsQuadro.Name = "tlbInsQuadro"
        Me.tlbInsQuadro.Visible = True
        '
        'tlbDelQuadro
        '
        Me.tlbDelQuadro.Caption = "Elimina quadro"
        Me.tlbDelQuadro.Glyph = CType(resources.GetObject("tlbDelQuadro.Glyph"), System.Drawing.Image)
        Me.tlbDelQuadro.Id = 67
        Me.tlbDelQuadro.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys))
        Me.tlbDelQuadro.Name = "tlbDelQuadro"
        Me.tlbDelQuadro.Visible = True
        '
        'tlbZoom
        '
        Me.tlbZoom.Caption = "Zoom"
        Me.tlbZoom.Glyph = CType(resources.GetObject("tlbZoom.Glyph"), System.Drawing.Image)
        Me.tlbZoom.Id = 63
        Me.tlbZoom.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F5)
        Me.tlbZoom.Name = "tlbZoom"
        Me.tlbZoom.Visible = True
        '
        'tlbTrovaPICF
        '
        Me.tlbTrovaPICF.Caption = "Trova Partita Iva\Codice Fiscale"
        Me.tlbTrovaPICF.Glyph = CType(resources.GetObject("tlbTrovaPICF.Glyph"), System.Drawing.Image)
        Me.tlbTrovaPICF.Id = 77
        Me.tlbTrovaPICF.Name = "tlbTrovaPICF"
        Me.tlbTrovaPICF.Visible = True
        '
        'tlbRecordNuovo
        '
        Me.tlbRecordNuovo.Caption = "Nuova riga"
        Me.tlbRecordNuovo.Glyph = CType(resources.GetObject("tlbRecordNuovo.Glyph"), System.Drawing.Image)
        Me.tlbRecordNuovo.Id = 59
        Me.tlbRecordNuovo.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys))
        Me.tlbRecordNuovo.Name = "tlbRecordNuovo"
        Me.tlbRecordNuovo.Visible = True
        '
        'tlbRecordSalva
        '
        Me.tlbRecordSalva.Caption = "Salva riga"
        Me.tlbRecordSalva.Glyph = CType(resources.GetObject("tlbRecordSalva.Glyph"), System.Drawing.Image)
        Me.tlbRecordSalva.Id = 60
        Me.tlbRecordSalva.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys))
        Me.tlbRecordSalva.Name = "tlbRecordSalva"
        Me.tlbRecordSalva.Visible = True
        '
        'tlbRecordRipristina
        '
        Me.tlbRecordRipristina.Caption = "Ripristina riga"
        Me.tlbRecordRipristina.Glyph = CType(resources.GetObject("tlbRecordRipristina.Glyph"), System.Drawing.Image)
        Me.tlbRecordRipristina.Id = 61
        Me.tlbRecordRipristina.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys))
        Me.tlbRecordRipristina.Name = "tlbRecordRipristina"
        Me.tlbRecordRipristina.Visible = True
        '
        'tlbRecordCancella
        '
        Me.tlbRecordCancella.Caption = "Cancella riga"
        Me.tlbRecordCancella.Glyph = CType(resources.GetObject("tlbRecordCancella.Glyph"), System.Drawing.Image)
        Me.tlbRecordCancella.Id = 62
        Me.tlbRecordCancella.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys))
        Me.tlbRecordCancella.Name = "tlbRecordCancella"
        Me.tlbRecordCancella.Visible = True
        '
        'tlbSelAll
        '
        Me.tlbSelAll.Caption = "Seleziona tutte le righe"
        Me.tlbSelAll.Glyph = CType(resources.GetObject("tlbSelAll.Glyph"), System.Drawing.Image)
        Me.tlbSelAll.Id = 64
        Me.tlbSelAll.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys))
        Me.tlbSelAll.Name = "tlbSelAll"
        Me.tlbSelAll.Visible = True
        '
        'tlbDesAll
        '
        Me.tlbDesAll.Caption = "Deseleziona tutte le righe"
        Me.tlbDesAll.Glyph = CType(resources.GetObject("tlbDesAll.Glyph"), System.Drawing.Image)
        Me.tlbDesAll.Id = 65
        Me.tlbDesAll.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.D), System.Windows.Forms.Keys))
        Me.tlbDesAll.Name = "tlbDesAll"
        Me.tlbDesAll.Visible = True
        '
        'tlbAggAnagra
        '
        Me.tlbAggAnagra.Caption = "Aggiorna Dati Anagrafici"
        Me.tlbAggAnagra.Glyph = CType(resources.GetObject("tlbAggAnagra.Glyph"), System.Drawing.Image)
        Me.tlbAggAnagra.Id = 55
        Me.tlbAggAnagra.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F9), System.Windows.Forms.Keys))
        Me.tlbAggAnagra.Name = "tlbAggAnagra"
        Me.tlbAggAnagra.Visible = True
        '
        'tlbApriAnagra
        '
        Me.tlbApriAnagra.Caption = "Apri Anagrafica Cliente/Fornitore corrente"
        Me.tlbApriAnagra.Glyph = CType(resources.GetObject("tlbApriAnagra.Glyph"), System.Drawing.Image)
        Me.tlbApriAnagra.Id = 68
        Me.tlbApriAnagra.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys))
        Me.tlbApriAnagra.Name = "tlbApriAnagra"
        Me.tlbApriAnagra.Visible = True
        '
        'tlbApriPrinot
        '
        Me.tlbApriPrinot.Caption = "Apri registrazione di Prima Nota"
        Me.tlbApriPrinot.Glyph = CType(resources.GetObject("tlbApriPrinot.Glyph"), System.Drawing.Image)
        Me.tlbApriPrinot.Id = 56
        Me.tlbApriPrinot.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F3), System.Windows.Forms.Keys))
        Me.tlbApriPrinot.Name = "tlbApriPrinot"
        Me.tlbApriPrinot.Visible = True
        '
        'tlbGeneraFile
        '
        Me.tlbGeneraFile.Caption = "Genera File Telematico"
        Me.tlbGeneraFile.Glyph = CType(resources.GetObject("tlbGeneraFile.Glyph"), System.Drawing.Image)
        Me.tlbGeneraFile.Id = 57
        Me.tlbGeneraFile.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F7)
        Me.tlbGeneraFile.Name = "tlbGeneraFile"
        Me.tlbGeneraFile.Visible = True
        '
        'tlbStrumenti
        '
        Me.tlbStrumenti.Caption = "Strumenti"
        Me.tlbStrumenti.Glyph = CType(resources.GetObject("tlbStrumenti.Glyph"), System.Drawing.Image)
        Me.tlbStrumenti.Id = 69
        Me.tlbStrumenti.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbImpostaStampante, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbConsRigheAZero, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbRegistrazioniEscluse)})
        Me.tlbStrumenti.Name = "tlbStrumenti"
        Me.tlbStrumenti.PaintStyle = DevExpress.XtraBars.BarItemPaintStyle.CaptionInMenu
        Me.tlbStrumenti.Visible = True
        '
        'tlbImpostaStampante
        '
        Me.tlbImpostaStampante.Caption = "Imposta Stampante"
        Me.tlbImpostaStampante.Id = 75
        Me.tlbImpostaStampante.Name = "tlbImpostaStampante"
        Me.tlbImpostaStampante.NTSIsCheckBox = False
        Me.tlbImpostaStampante.Visible = True
        '
        'tlbConsRigheAZero
        '
        Me.tlbConsRigheAZero.ButtonStyle = DevExpress.XtraBars.BarButtonStyle.Check
        Me.tlbConsRigheAZero.Caption = "Considera le righe a zero nei 'Totali operazioni' (dati aggregati)"
        Me.tlbConsRigheAZero.Id = 70
        Me.tlbConsRigheAZero.Name = "tlbConsRigheAZero"
        Me.tlbConsRigheAZero.Visible = True
        '
        'tlbRegistrazioniEscluse
        '
        Me.tlbRegistrazioniEscluse.Caption = "Stampa Registrazioni Escluse"
        Me.tlbRegistrazioniEscluse.Id = 71
        Me.tlbRegistrazioniEscluse.Name = "tlbRegistrazioniEscluse"
        Me.tlbRegistrazioniEscluse.NTSIsCheckBox = False
        Me.tlbRegistrazioniEscluse.Visible = True
        '
        'tlbStampaVideo
        '
        Me.tlbStampaVideo.Caption = "Stampa Brogliaccio a Video"
        Me.tlbStampaVideo.Glyph = CType(resources.GetObject("tlbStampaVideo.Glyph"), System.Drawing.Image)
        Me.tlbStampaVideo.Id = 72
        Me.tlbStampaVideo.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F12)
        Me.tlbStampaVideo.Name = "tlbStampaVideo"
        Me.tlbStampaVideo.Visible = True
        '
        'tlbStampa
        '
        Me.tlbStampa.Caption = "Stampa Brogliaccio"
        Me.tlbStampa.Glyph = CType(resources.GetObject("tlbStampa.Glyph"), System.Drawing.Image)
        Me.tlbStampa.Id = 73
        Me.tlbStampa.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.F6)
        Me.tlbStampa.Name = "tlbStampa"
        Me.tlbStampa.Visible = True
        '
        'tlbGuida
        '
        Me.tlbGuida.Caption = "Guida"
        Me.tlbGuida.Glyph = CType(resources.GetObject("tlbGuida.Glyph"), System.Drawing.Image)
        Me.tlbGuida.Id = 49
        Me.tlbGuida.Name = "tlbGuida"
        Me.tlbGuida.Visible = True
        '
        'tlbEsci
        '
        Me.tlbEsci.Caption = "Esci"
        Me.tlbEsci.Glyph = CType(resources.GetObject("tlbEsci.Glyph"), System.Drawing.Image)
        Me.tlbEsci.Id = 50
        Me.tlbEsci.Name = "tlbEsci"
        Me.tlbEsci.Visible = True
        '
        'NtsBarMenuItem1
        '
        Me.NtsBarMenuItem1.Caption = "Stampa Etichette"
        Me.NtsBarMenuItem1.Id = 32
        Me.NtsBarMenuItem1.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.E), System.Windows.Forms.Keys))
        Me.NtsBarMenuItem1.Name = "NtsBarMenuItem1"
        Me.NtsBarMenuItem1.NTSIsCheckBox = False
        Me.NtsBarMenuItem1.Visible = True
        '
        'NtsBarMenuItem2
        '
        Me.NtsBarMenuItem2.Caption = "Acquisisci da catalogo fornitore"
        Me.NtsBarMenuItem2.Id = 33
        Me.NtsBarMenuItem2.Name = "NtsBarMenuItem2"
        Me.NtsBarMenuItem2.NTSIsCheckBox = False
        Me.NtsBarMenuItem2.Visible = True
        '
        'NtsBarMenuItem3
        '
        Me.NtsBarMenuItem3.Caption = "Ricalcola listini"
        Me.NtsBarMenuItem3.Id = 34
        Me.NtsBarMenuItem3.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F6), System.Windows.Forms.Keys))
        Me.NtsBarMenuItem3.Name = "NtsBarMenuItem3"
        Me.NtsBarMenuItem3.NTSIsCheckBox = False
        Me.NtsBarMenuItem3.Visible = True
        '
        'NtsBarMenuItem4
        '
        Me.NtsBarMenuItem4.Caption = "Zoom righe offerte per articolo"
        Me.NtsBarMenuItem4.Id = 35
        Me.NtsBarMenuItem4.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys))
        Me.NtsBarMenuItem4.Name = "NtsBarMenuItem4"
        Me.NtsBarMenuItem4.NTSIsCheckBox = False
        Me.NtsBarMenuItem4.Visible = True
        '
        'NtsBarMenuItem5
        '
        Me.NtsBarMenuItem5.Caption = "Visualizza movimenti"
        Me.NtsBarMenuItem5.Id = 36
        Me.NtsBarMenuItem5.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys))
        Me.NtsBarMenuItem5.Name = "NtsBarMenuItem5"
        Me.NtsBarMenuItem5.NTSIsCheckBox = False
        Me.NtsBarMenuItem5.Visible = True
        '
        'NtsBarMenuItem6
        '
        Me.NtsBarMenuItem6.Caption = "Controllo Qualità"
        Me.NtsBarMenuItem6.Id = 38
        Me.NtsBarMenuItem6.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys))
        Me.NtsBarMenuItem6.Name = "NtsBarMenuItem6"
        Me.NtsBarMenuItem6.NTSIsCheckBox = False
        Me.NtsBarMenuItem6.Visible = True
        '
        'NtsBarMenuItem7
        '
        Me.NtsBarMenuItem7.Caption = "Articoli/Magazzino"
        Me.NtsBarMenuItem7.Id = 39
        Me.NtsBarMenuItem7.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys))
        Me.NtsBarMenuItem7.Name = "NtsBarMenuItem7"
        Me.NtsBarMenuItem7.NTSIsCheckBox = False
        Me.NtsBarMenuItem7.Visible = True
        '
        'NtsBarMenuItem8
        '
        Me.NtsBarMenuItem8.Caption = "Attributi articolo"
        Me.NtsBarMenuItem8.Id = 40
        Me.NtsBarMenuItem8.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.T), System.Windows.Forms.Keys))
        Me.NtsBarMenuItem8.Name = "NtsBarMenuItem8"
        Me.NtsBarMenuItem8.NTSIsCheckBox = False
        Me.NtsBarMenuItem8.Visible = True
        '
        'NtsBarMenuItem9
        '
        Me.NtsBarMenuItem9.Caption = "Fasi Articolo"
        Me.NtsBarMenuItem9.Id = 41
        Me.NtsBarMenuItem9.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys))
        Me.NtsBarMenuItem9.Name = "NtsBarMenuItem9"
        Me.NtsBarMenuItem9.NTSIsCheckBox = False
        Me.NtsBarMenuItem9.Visible = True
        '
        'NtsBarMenuItem10
        '
        Me.NtsBarMenuItem10.Caption = "Promozioni"
        Me.NtsBarMenuItem10.Id = 42
        Me.NtsBarMenuItem10.Name = "NtsBarMenuItem10"
        Me.NtsBarMenuItem10.NTSIsCheckBox = False
        Me.NtsBarMenuItem10.Visible = True
        '
        'NtsBarMenuItem11
        '
        Me.NtsBarMenuItem11.Caption = "Accessori/succedanei"
        Me.NtsBarMenuItem11.Id = 43
        Me.NtsBarMenuItem11.Name = "NtsBarMenuItem11"
        Me.NtsBarMenuItem11.NTSIsCheckBox = False
        Me.NtsBarMenuItem11.Visible = True
        '
        'tlbRestoreMsg
        '
        Me.tlbRestoreMsg.Caption = "Ripristina messaggi iniziali"
        Me.tlbRestoreMsg.Id = 52
        Me.tlbRestoreMsg.ItemShortcut = New DevExpress.XtraBars.BarShortcut(CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys))
        Me.tlbRestoreMsg.Name = "tlbRestoreMsg"
        Me.tlbRestoreMsg.NTSIsCheckBox = False
        Me.tlbRestoreMsg.Visible = True
        '
        'pnSpes
        '
        Me.pnSpes.AllowDrop = True
        Me.pnSpes.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnSpes.Appearance.Options.UseBackColor = True
        Me.pnSpes.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnSpes.Controls.Add(Me.pnGriglia)
        Me.pnSpes.Controls.Add(Me.pnTestata)
        Me.pnSpes.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnSpes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnSpes.Location = New System.Drawing.Point(0, 30)
        Me.pnSpes.Name = "pnSpes"
        Me.pnSpes.NTSActiveTrasparency = True
        Me.pnSpes.Size = New System.Drawing.Size(879, 497)
        Me.pnSpes.TabIndex = 653
        '
        'pnGriglia
        '
        Me.pnGriglia.AllowDrop = True
        Me.pnGriglia.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnGriglia.Appearance.Options.UseBackColor = True
        Me.pnGriglia.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnGriglia.Controls.Add(Me.grRighe)
        Me.pnGriglia.Controls.Add(Me.pnFiller)
        Me.pnGriglia.Controls.Add(Me.grTestate)
        Me.pnGriglia.Controls.Add(Me.pnTop)
        Me.pnGriglia.Controls.Add(Me.pnQuadri)
        Me.pnGriglia.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnGriglia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGriglia.Location = New System.Drawing.Point(0, 100)
        Me.pnGriglia.Name = "pnGriglia"
        Me.pnGriglia.NTSActiveTrasparency = True
        Me.pnGriglia.Size = New System.Drawing.Size(879, 397)
        Me.pnGriglia.TabIndex = 655
        '
        'grRighe
        '
        Me.grRighe.Dock = System.Windows.Forms.DockStyle.Fill
        '
        'grRighe.EmbeddedNavigator
        '
        Me.grRighe.EmbeddedNavigator.Name = ""
        Me.grRighe.Location = New System.Drawing.Point(213, 299)
        Me.grRighe.MainView = Me.grvRighe
        Me.grRighe.Name = "grRighe"
        Me.grRighe.Size = New System.Drawing.Size(666, 98)
        Me.grRighe.TabIndex = 51
        Me.grRighe.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvRighe})
        '
        'grvRighe
        '
        Me.grvRighe.ActiveFilterEnabled = False
        Me.grvRighe.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.xx_sel, Me.sp_insmanuale, Me.sp_progr, Me.sp_quadro, Me.sp_conto, Me.xx_descr1, Me.sp_pariva, Me.sp_codfis, Me.sp_riepilogativo, Me.sp_tipmov, Me.sp_tipdoc, Me.sp_datdoc, Me.sp_datreg, Me.sp_alfdoc, Me.sp_numdoc, Me.sp_ivanonesp, Me.sp_revcharge, Me.sp_autfatt, Me.sp_nolleas, Me.sp_imponibatt, Me.sp_impostaatt, Me.sp_ivanonespatt, Me.sp_impserv, Me.sp_imponibvaratt, Me.sp_impvaratt, Me.sp_imponibpass, Me.sp_impostapass, Me.sp_ivanonesppass, Me.sp_imponibvarpass, Me.sp_impvarpass, Me.sp_tipopbl, Me.sp_datregpn, Me.sp_numregpn, Me.sp_opattiveman, Me.sp_oppassiveman, Me.sp_ftfg})
        Me.grvRighe.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvRighe.Enabled = True
        Me.grvRighe.GridControl = Me.grRighe
        Me.grvRighe.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvRighe.MinRowHeight = 14
        Me.grvRighe.Name = "grvRighe"
        Me.grvRighe.NTSAllowDelete = True
        Me.grvRighe.NTSAllowInsert = True
        Me.grvRighe.NTSAllowUpdate = True
        Me.grvRighe.NTSMenuContext = Nothing
        Me.grvRighe.OptionsCustomization.AllowRowSizing = True
        Me.grvRighe.OptionsFilter.AllowFilterEditor = False
        Me.grvRighe.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvRighe.OptionsNavigation.UseTabKey = False
        Me.grvRighe.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvRighe.OptionsView.ColumnAutoWidth = False
        Me.grvRighe.OptionsView.EnableAppearanceEvenRow = True
        Me.grvRighe.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvRighe.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvRighe.OptionsView.ShowGroupPanel = False
        Me.grvRighe.RowHeight = 16
        '
        'xx_sel
        '
        Me.xx_sel.AppearanceCell.Options.UseBackColor = True
        Me.xx_sel.AppearanceCell.Options.UseTextOptions = True
        Me.xx_sel.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_sel.Caption = "Seleziona"
        Me.xx_sel.Enabled = True
        Me.xx_sel.FieldName = "xx_sel"
        Me.xx_sel.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_sel.Name = "xx_sel"
        Me.xx_sel.NTSRepositoryComboBox = Nothing
        Me.xx_sel.NTSRepositoryItemCheck = Nothing
        Me.xx_sel.NTSRepositoryItemMemo = Nothing
        Me.xx_sel.NTSRepositoryItemText = Nothing
        Me.xx_sel.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_sel.OptionsFilter.AllowFilter = False
        Me.xx_sel.Visible = True
        Me.xx_sel.VisibleIndex = 0
        Me.xx_sel.Width = 59
        '
        'sp_insmanuale
        '
        Me.sp_insmanuale.AppearanceCell.Options.UseBackColor = True
        Me.sp_insmanuale.AppearanceCell.Options.UseTextOptions = True
        Me.sp_insmanuale.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sp_insmanuale.Caption = "Riga ins. a mano"
        Me.sp_insmanuale.Enabled = False
        Me.sp_insmanuale.FieldName = "sp_insmanuale"
        Me.sp_insmanuale.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sp_insmanuale.Name = "sp_insmanuale"
        Me.sp_insmanuale.NTSRepositoryComboBox = Nothing
        Me.sp_insmanuale.NTSRepositoryItemCheck = Nothing
        Me.sp_insmanuale.NTSRepositoryItemMemo = Nothing
        Me.sp_insmanuale.NTSRepositoryItemText = Nothing
        Me.sp_insmanuale.OptionsColumn.AllowEdit = False
        Me.sp_insmanuale.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.sp_insmanuale.OptionsColumn.ReadOnly = True
        Me.sp_insmanuale.OptionsFilter.AllowFilter = False
        Me.sp_insmanuale.Visible = True
        Me.sp_insmanuale.VisibleIndex = 1
        Me.sp_insmanuale.Width = 90
        '
        'sp_progr
        '
        Me.sp_progr.AppearanceCell.Options.UseBackColor = True
        Me.sp_progr.AppearanceCell.Options.UseTextOptions = True
        Me.sp_progr.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sp_progr.Caption = "Progressivo"
        Me.sp_progr.Enabled = False
        Me.sp_progr.FieldName = "sp_progr"
        Me.sp_progr.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sp_progr.Name = "sp_progr"
        Me.sp_progr.NTSRepositoryComboBox = Nothing
        Me.sp_progr.NTSRepositoryItemCheck = Nothing
        Me.sp_progr.NTSRepositoryItemMemo = Nothing
        Me.sp_progr.NTSRepositoryItemText = Nothing
        Me.sp_progr.OptionsColumn.AllowEdit = False
        Me.sp_progr.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.sp_progr.OptionsColumn.ReadOnly = True
        Me.sp_progr.OptionsFilter.AllowFilter = False
        '
        'sp_quadro
        '
        Me.sp_quadro.AppearanceCell.Options.UseBackColor = True
        Me.sp_quadro.AppearanceCell.Options.UseTextOptions = True
        Me.sp_quadro.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sp_quadro.Caption = "Quadro"
        Me.sp_quadro.Enabled = False
        Me.sp_quadro.FieldName = "sp_quadro"
        Me.sp_quadro.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sp_quadro.Name = "sp_quadro"
        Me.sp_quadro.NTSRepositoryComboBox = Nothing
        Me.sp_quadro.NTSRepositoryItemCheck = Nothing
        Me.sp_quadro.NTSRepositoryItemMemo = Nothing
        Me.sp_quadro.NTSRepositoryItemText = Nothing
        Me.sp_quadro.OptionsColumn.AllowEdit = False
        Me.sp_quadro.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.sp_quadro.OptionsColumn.ReadOnly = True
        Me.sp_quadro.OptionsFilter.AllowFilter = False
        '
        'sp_conto
        '
        Me.sp_conto.AppearanceCell.Options.UseBackColor = True
        Me.sp_conto.AppearanceCell.Options.UseTextOptions = True
        Me.sp_conto.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.sp_conto.Caption = "Conto"
        Me.sp_conto.Enabled = True
        Me.sp_conto.FieldName = "sp_conto"
        Me.sp_conto.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.sp_conto.Name = "sp_conto"
        Me.sp_conto.NTSRepositoryComboBox = Nothing
        Me.sp_conto.NTSRepositoryItemCheck = Nothing
        Me.InitializeComponentPart2()
        Me.InitializeComponentPart3()
        Me.InitializeComponentPart4()
        Me.InitializeComponentPart5()
    End Sub
End Class

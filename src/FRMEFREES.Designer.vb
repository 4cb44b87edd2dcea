<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FRMEFREES
    Inherits SytaVan.FRM__CHIL

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Public WithEvents NtsBarManager1 As SytaVan.NTSBarManager
    Public WithEvents tlbMain As SytaVan.NTSBar
    Public WithEvents tlbImpostaStampante As SytaVan.NTSBarButtonItem
    Public WithEvents tlbStampaWordRaggr As SytaVan.NTSBarMenuItem
    Public WithEvents tlbGuida As SytaVan.NTSBarButtonItem
    Public WithEvents tlbEsci As SytaVan.NTSBarButtonItem
    Public WithEvents barDockControlTop As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlBottom As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlLeft As DevExpress.XtraBars.BarDockControl
    Public WithEvents barDockControlRight As DevExpress.XtraBars.BarDockControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FRMEFREES))
        Me.NtsBarManager1 = New SytaVan.NTSBarManager
        Me.tlbMain = New SytaVan.NTSBar
        Me.tlbGuida = New SytaVan.NTSBarButtonItem
        Me.tlbEsci = New SytaVan.NTSBarButtonItem
        Me.barDockControlTop = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlBottom = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlLeft = New DevExpress.XtraBars.BarDockControl
        Me.barDockControlRight = New DevExpress.XtraBars.BarDockControl
        Me.tlbImpostaStampante = New SytaVan.NTSBarButtonItem
        Me.tlbStampaWordRaggr = New SytaVan.NTSBarMenuItem
        Me.grRees = New SytaVan.NTSGrid
        Me.grvRees = New SytaVan.NTSGridView
        Me.mi_datreg = New SytaVan.NTSGridColumn
        Me.mi_numreg = New SytaVan.NTSGridColumn
        Me.mi_datreg3 = New SytaVan.NTSGridColumn
        Me.mi_tregiva = New SytaVan.NTSGridColumn
        Me.mi_nregiva = New SytaVan.NTSGridColumn
        Me.mi_numpro = New SytaVan.NTSGridColumn
        Me.mi_darave = New SytaVan.NTSGridColumn
        Me.xx_imponib = New SytaVan.NTSGridColumn
        Me.xx_importo = New SytaVan.NTSGridColumn
        Me.mi_datdoc = New SytaVan.NTSGridColumn
        Me.mi_alfdoc = New SytaVan.NTSGridColumn
        Me.mi_numdoc = New SytaVan.NTSGridColumn
        Me.mi_codiva = New SytaVan.NTSGridColumn
        Me.xx_codiva = New SytaVan.NTSGridColumn
        Me.mi_contocf = New SytaVan.NTSGridColumn
        Me.xx_contocf = New SytaVan.NTSGridColumn
        Me.mi_flcee = New SytaVan.NTSGridColumn
        Me.mi_causale = New SytaVan.NTSGridColumn
        Me.xx_causale = New SytaVan.NTSGridColumn
        Me.an_stato = New SytaVan.NTSGridColumn
        Me.an_tpsogiva = New SytaVan.NTSGridColumn
        Me.an_codnscol = New SytaVan.NTSGridColumn
        Me.tlbApriPN = New SytaVan.NTSBarButtonItem
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grRees, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvRees, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlTop)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlBottom)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlLeft)
        Me.NtsBarManager1.DockControls.Add(Me.barDockControlRight)
        Me.NtsBarManager1.Form = Me
        Me.NtsBarManager1.Items.AddRange(New DevExpress.XtraBars.BarItem() {Me.tlbGuida, Me.tlbEsci, Me.tlbImpostaStampante, Me.tlbStampaWordRaggr, Me.tlbApriPN})
        Me.NtsBarManager1.MaxItemId = 23
        '
        'tlbMain
        '
        Me.tlbMain.BarName = "tlbMain"
        Me.tlbMain.DockCol = 0
        Me.tlbMain.DockRow = 0
        Me.tlbMain.DockStyle = DevExpress.XtraBars.BarDockStyle.Top
        Me.tlbMain.LinksPersistInfo.AddRange(New DevExpress.XtraBars.LinkPersistInfo() {New DevExpress.XtraBars.LinkPersistInfo(Me.tlbApriPN, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbGuida, True), New DevExpress.XtraBars.LinkPersistInfo(Me.tlbEsci)})
        Me.tlbMain.OptionsBar.AllowQuickCustomization = False
        Me.tlbMain.OptionsBar.DisableClose = True
        Me.tlbMain.OptionsBar.DrawDragBorder = False
        Me.tlbMain.OptionsBar.UseWholeRow = True
        Me.tlbMain.Text = "tlbMain"
        '
        'tlbGuida
        '
        Me.tlbGuida.Caption = "Guida"
        Me.tlbGuida.Glyph = CType(resources.GetObject("tlbGuida.Glyph"), System.Drawing.Image)
        Me.tlbGuida.Id = 11
        Me.tlbGuida.Name = "tlbGuida"
        Me.tlbGuida.Visible = True
        '
        'tlbEsci
        '
        Me.tlbEsci.Caption = "Esci"
        Me.tlbEsci.Glyph = CType(resources.GetObject("tlbEsci.Glyph"), System.Drawing.Image)
        Me.tlbEsci.Id = 12
        Me.tlbEsci.Name = "tlbEsci"
        Me.tlbEsci.Visible = True
        '
        'tlbImpostaStampante
        '
        Me.tlbImpostaStampante.Caption = "Imposta Stampante"
        Me.tlbImpostaStampante.Id = 16
        Me.tlbImpostaStampante.Name = "tlbImpostaStampante"
        Me.tlbImpostaStampante.Visible = True
        '
        'tlbStampaWordRaggr
        '
        Me.tlbStampaWordRaggr.Caption = "Stampa Word raggruppata"
        Me.tlbStampaWordRaggr.Id = 20
        Me.tlbStampaWordRaggr.Name = "tlbStampaWordRaggr"
        Me.tlbStampaWordRaggr.NTSIsCheckBox = False
        Me.tlbStampaWordRaggr.Visible = True
        '
        'grRees
        '
        Me.grRees.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grRees.EmbeddedNavigator.Name = ""
        Me.grRees.Location = New System.Drawing.Point(0, 30)
        Me.grRees.MainView = Me.grvRees
        Me.grRees.Name = "grRees"
        Me.grRees.Size = New System.Drawing.Size(696, 322)
        Me.grRees.TabIndex = 6
        Me.grRees.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvRees})
        '
        'grvRees
        '
        Me.grvRees.ActiveFilterEnabled = False
        Me.grvRees.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.mi_datreg, Me.mi_numreg, Me.mi_datreg3, Me.mi_tregiva, Me.mi_nregiva, Me.mi_numpro, Me.mi_darave, Me.xx_imponib, Me.xx_importo, Me.mi_datdoc, Me.mi_alfdoc, Me.mi_numdoc, Me.mi_codiva, Me.xx_codiva, Me.mi_contocf, Me.xx_contocf, Me.mi_flcee, Me.mi_causale, Me.xx_causale, Me.an_stato, Me.an_tpsogiva, Me.an_codnscol})
        Me.grvRees.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvRees.Enabled = True
        Me.grvRees.GridControl = Me.grRees
        Me.grvRees.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvRees.MinRowHeight = 14
        Me.grvRees.Name = "grvRees"
        Me.grvRees.NTSAllowDelete = True
        Me.grvRees.NTSAllowInsert = True
        Me.grvRees.NTSAllowUpdate = True
        Me.grvRees.NTSMenuContext = Nothing
        Me.grvRees.OptionsCustomization.AllowRowSizing = True
        Me.grvRees.OptionsFilter.AllowFilterEditor = False
        Me.grvRees.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvRees.OptionsNavigation.UseTabKey = False
        Me.grvRees.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvRees.OptionsView.ColumnAutoWidth = False
        Me.grvRees.OptionsView.EnableAppearanceEvenRow = True
        Me.grvRees.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvRees.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvRees.OptionsView.ShowGroupPanel = False
        Me.grvRees.RowHeight = 16
        '
        'mi_datreg
        '
        Me.mi_datreg.AppearanceCell.Options.UseBackColor = True
        Me.mi_datreg.AppearanceCell.Options.UseTextOptions = True
        Me.mi_datreg.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.mi_datreg.Caption = "Data Reg."
        Me.mi_datreg.Enabled = True
        Me.mi_datreg.FieldName = "mi_datreg"
        Me.mi_datreg.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_datreg.Name = "mi_datreg"
        Me.mi_datreg.NTSRepositoryComboBox = Nothing
        Me.mi_datreg.NTSRepositoryItemCheck = Nothing
        Me.mi_datreg.NTSRepositoryItemMemo = Nothing
        Me.mi_datreg.NTSRepositoryItemText = Nothing
        Me.mi_datreg.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mi_datreg.OptionsFilter.AllowFilter = False
        Me.mi_datreg.Visible = True
        Me.mi_datreg.VisibleIndex = 0
        '
        'mi_numreg
        '
        Me.mi_numreg.AppearanceCell.Options.UseBackColor = True
        Me.mi_numreg.AppearanceCell.Options.UseTextOptions = True
        Me.mi_numreg.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.mi_numreg.Caption = "N° Reg."
        Me.mi_numreg.Enabled = True
        Me.mi_numreg.FieldName = "mi_numreg"
        Me.mi_numreg.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_numreg.Name = "mi_numreg"
        Me.mi_numreg.NTSRepositoryComboBox = Nothing
        Me.mi_numreg.NTSRepositoryItemCheck = Nothing
        Me.mi_numreg.NTSRepositoryItemMemo = Nothing
        Me.mi_numreg.NTSRepositoryItemText = Nothing
        Me.mi_numreg.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mi_numreg.OptionsFilter.AllowFilter = False
        Me.mi_numreg.Visible = True
        Me.mi_numreg.VisibleIndex = 1
        '
        'mi_datreg3
        '
        Me.mi_datreg3.AppearanceCell.Options.UseBackColor = True
        Me.mi_datreg3.AppearanceCell.Options.UseTextOptions = True
        Me.mi_datreg3.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.mi_datreg3.Caption = "Data Reg. Iva"
        Me.mi_datreg3.Enabled = True
        Me.mi_datreg3.FieldName = "mi_datreg3"
        Me.mi_datreg3.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_datreg3.Name = "mi_datreg3"
        Me.mi_datreg3.NTSRepositoryComboBox = Nothing
        Me.mi_datreg3.NTSRepositoryItemCheck = Nothing
        Me.mi_datreg3.NTSRepositoryItemMemo = Nothing
        Me.mi_datreg3.NTSRepositoryItemText = Nothing
        Me.mi_datreg3.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mi_datreg3.OptionsFilter.AllowFilter = False
        Me.mi_datreg3.Visible = True
        Me.mi_datreg3.VisibleIndex = 2
        '
        'mi_tregiva
        '
        Me.mi_tregiva.AppearanceCell.Options.UseBackColor = True
        Me.mi_tregiva.AppearanceCell.Options.UseTextOptions = True
        Me.mi_tregiva.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.mi_tregiva.Caption = "Tipo Reg. Iva"
        Me.mi_tregiva.Enabled = True
        Me.mi_tregiva.FieldName = "mi_tregiva"
        Me.mi_tregiva.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_tregiva.Name = "mi_tregiva"
        Me.mi_tregiva.NTSRepositoryComboBox = Nothing
        Me.mi_tregiva.NTSRepositoryItemCheck = Nothing
        Me.mi_tregiva.NTSRepositoryItemMemo = Nothing
        Me.mi_tregiva.NTSRepositoryItemText = Nothing
        Me.mi_tregiva.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mi_tregiva.OptionsFilter.AllowFilter = False
        Me.mi_tregiva.Visible = True
        Me.mi_tregiva.VisibleIndex = 3
        '
        'mi_nregiva
        '
        Me.mi_nregiva.AppearanceCell.Options.UseBackColor = True
        Me.mi_nregiva.AppearanceCell.Options.UseTextOptions = True
        Me.mi_nregiva.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.mi_nregiva.Caption = "N° Reg. Iva"
        Me.mi_nregiva.Enabled = True
        Me.mi_nregiva.FieldName = "mi_nregiva"
        Me.mi_nregiva.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_nregiva.Name = "mi_nregiva"
        Me.mi_nregiva.NTSRepositoryComboBox = Nothing
        Me.mi_nregiva.NTSRepositoryItemCheck = Nothing
        Me.mi_nregiva.NTSRepositoryItemMemo = Nothing
        Me.mi_nregiva.NTSRepositoryItemText = Nothing
        Me.mi_nregiva.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mi_nregiva.OptionsFilter.AllowFilter = False
        Me.mi_nregiva.Visible = True
        Me.mi_nregiva.VisibleIndex = 4
        '
        'mi_numpro
        '
        Me.mi_numpro.AppearanceCell.Options.UseBackColor = True
        Me.mi_numpro.AppearanceCell.Options.UseTextOptions = True
        Me.mi_numpro.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.mi_numpro.Caption = "N° protocollo"
        Me.mi_numpro.Enabled = True
        Me.mi_numpro.FieldName = "mi_numpro"
        Me.mi_numpro.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_numpro.Name = "mi_numpro"
        Me.mi_numpro.NTSRepositoryComboBox = Nothing
        Me.mi_numpro.NTSRepositoryItemCheck = Nothing
        Me.mi_numpro.NTSRepositoryItemMemo = Nothing
        Me.mi_numpro.NTSRepositoryItemText = Nothing
        Me.mi_numpro.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mi_numpro.OptionsFilter.AllowFilter = False
        Me.mi_numpro.Visible = True
        Me.mi_numpro.VisibleIndex = 5
        '
        'mi_darave
        '
        Me.mi_darave.AppearanceCell.Options.UseBackColor = True
        Me.mi_darave.AppearanceCell.Options.UseTextOptions = True
        Me.mi_darave.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.mi_darave.Caption = "Dare/Avere"
        Me.mi_darave.Enabled = True
        Me.mi_darave.FieldName = "mi_darave"
        Me.mi_darave.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_darave.Name = "mi_darave"
        Me.mi_darave.NTSRepositoryComboBox = Nothing
        Me.mi_darave.NTSRepositoryItemCheck = Nothing
        Me.mi_darave.NTSRepositoryItemMemo = Nothing
        Me.mi_darave.NTSRepositoryItemText = Nothing
        Me.mi_darave.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mi_darave.OptionsFilter.AllowFilter = False
        Me.mi_darave.Visible = True
        Me.mi_darave.VisibleIndex = 6
        '
        'xx_imponib
        '
        Me.xx_imponib.AppearanceCell.Options.UseBackColor = True
        Me.xx_imponib.AppearanceCell.Options.UseTextOptions = True
        Me.xx_imponib.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_imponib.Caption = "Imponibile"
        Me.xx_imponib.Enabled = True
        Me.xx_imponib.FieldName = "xx_imponib"
        Me.xx_imponib.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_imponib.Name = "xx_imponib"
        Me.xx_imponib.NTSRepositoryComboBox = Nothing
        Me.xx_imponib.NTSRepositoryItemCheck = Nothing
        Me.xx_imponib.NTSRepositoryItemMemo = Nothing
        Me.xx_imponib.NTSRepositoryItemText = Nothing
        Me.xx_imponib.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_imponib.OptionsFilter.AllowFilter = False
        Me.xx_imponib.Visible = True
        Me.xx_imponib.VisibleIndex = 7
        '
        'xx_importo
        '
        Me.xx_importo.AppearanceCell.Options.UseBackColor = True
        Me.xx_importo.AppearanceCell.Options.UseTextOptions = True
        Me.xx_importo.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_importo.Caption = "Imposta"
        Me.xx_importo.Enabled = True
        Me.xx_importo.FieldName = "xx_importo"
        Me.xx_importo.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_importo.Name = "xx_importo"
        Me.xx_importo.NTSRepositoryComboBox = Nothing
        Me.xx_importo.NTSRepositoryItemCheck = Nothing
        Me.xx_importo.NTSRepositoryItemMemo = Nothing
        Me.xx_importo.NTSRepositoryItemText = Nothing
        Me.xx_importo.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_importo.OptionsFilter.AllowFilter = False
        Me.xx_importo.Visible = True
        Me.xx_importo.VisibleIndex = 8
        '
        'mi_datdoc
        '
        Me.mi_datdoc.AppearanceCell.Options.UseBackColor = True
        Me.mi_datdoc.AppearanceCell.Options.UseTextOptions = True
        Me.mi_datdoc.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.mi_datdoc.Caption = "Data Doc."
        Me.mi_datdoc.Enabled = True
        Me.mi_datdoc.FieldName = "mi_datdoc"
        Me.mi_datdoc.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_datdoc.Name = "mi_datdoc"
        Me.mi_datdoc.NTSRepositoryComboBox = Nothing
        Me.mi_datdoc.NTSRepositoryItemCheck = Nothing
        Me.mi_datdoc.NTSRepositoryItemMemo = Nothing
        Me.mi_datdoc.NTSRepositoryItemText = Nothing
        Me.mi_datdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mi_datdoc.OptionsFilter.AllowFilter = False
        Me.mi_datdoc.Visible = True
        Me.mi_datdoc.VisibleIndex = 9
        '
        'mi_alfdoc
        '
        Me.mi_alfdoc.AppearanceCell.Options.UseBackColor = True
        Me.mi_alfdoc.AppearanceCell.Options.UseTextOptions = True
        Me.mi_alfdoc.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.mi_alfdoc.Caption = "Serie Doc."
        Me.mi_alfdoc.Enabled = True
        Me.mi_alfdoc.FieldName = "mi_alfdoc"
        Me.mi_alfdoc.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_alfdoc.Name = "mi_alfdoc"
        Me.mi_alfdoc.NTSRepositoryComboBox = Nothing
        Me.mi_alfdoc.NTSRepositoryItemCheck = Nothing
        Me.mi_alfdoc.NTSRepositoryItemMemo = Nothing
        Me.mi_alfdoc.NTSRepositoryItemText = Nothing
        Me.mi_alfdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mi_alfdoc.OptionsFilter.AllowFilter = False
        Me.mi_alfdoc.Visible = True
        Me.mi_alfdoc.VisibleIndex = 10
        '
        'mi_numdoc
        '
        Me.mi_numdoc.AppearanceCell.Options.UseBackColor = True
        Me.mi_numdoc.AppearanceCell.Options.UseTextOptions = True
        Me.mi_numdoc.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.mi_numdoc.Caption = "N° Doc."
        Me.mi_numdoc.Enabled = True
        Me.mi_numdoc.FieldName = "mi_numdoc"
        Me.mi_numdoc.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_numdoc.Name = "mi_numdoc"
        Me.mi_numdoc.NTSRepositoryComboBox = Nothing
        Me.mi_numdoc.NTSRepositoryItemCheck = Nothing
        Me.mi_numdoc.NTSRepositoryItemMemo = Nothing
        Me.mi_numdoc.NTSRepositoryItemText = Nothing
        Me.mi_numdoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mi_numdoc.OptionsFilter.AllowFilter = False
        Me.mi_numdoc.Visible = True
        Me.mi_numdoc.VisibleIndex = 11
        '
        'mi_codiva
        '
        Me.mi_codiva.AppearanceCell.Options.UseBackColor = True
        Me.mi_codiva.AppearanceCell.Options.UseTextOptions = True
        Me.mi_codiva.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.mi_codiva.Caption = "Codice Iva"
        Me.mi_codiva.Enabled = True
        Me.mi_codiva.FieldName = "mi_codiva"
        Me.mi_codiva.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_codiva.Name = "mi_codiva"
        Me.mi_codiva.NTSRepositoryComboBox = Nothing
        Me.mi_codiva.NTSRepositoryItemCheck = Nothing
        Me.mi_codiva.NTSRepositoryItemMemo = Nothing
        Me.mi_codiva.NTSRepositoryItemText = Nothing
        Me.mi_codiva.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mi_codiva.OptionsFilter.AllowFilter = False
        Me.mi_codiva.Visible = True
        Me.mi_codiva.VisibleIndex = 12
        '
        'xx_codiva
        '
        Me.xx_codiva.AppearanceCell.Options.UseBackColor = True
        Me.xx_codiva.AppearanceCell.Options.UseTextOptions = True
        Me.xx_codiva.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_codiva.Caption = "Codice Iva"
        Me.xx_codiva.Enabled = True
        Me.xx_codiva.FieldName = "xx_codiva"
        Me.xx_codiva.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_codiva.Name = "xx_codiva"
        Me.xx_codiva.NTSRepositoryComboBox = Nothing
        Me.xx_codiva.NTSRepositoryItemCheck = Nothing
        Me.xx_codiva.NTSRepositoryItemMemo = Nothing
        Me.xx_codiva.NTSRepositoryItemText = Nothing
        Me.xx_codiva.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_codiva.OptionsFilter.AllowFilter = False
        Me.xx_codiva.Visible = True
        Me.xx_codiva.VisibleIndex = 13
        '
        'mi_contocf
        '
        Me.mi_contocf.AppearanceCell.Options.UseBackColor = True
        Me.mi_contocf.AppearanceCell.Options.UseTextOptions = True
        Me.mi_contocf.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.mi_contocf.Caption = "Conto C/F"
        Me.mi_contocf.Enabled = True
        Me.mi_contocf.FieldName = "mi_contocf"
        Me.mi_contocf.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_contocf.Name = "mi_contocf"
        Me.mi_contocf.NTSRepositoryComboBox = Nothing
        Me.mi_contocf.NTSRepositoryItemCheck = Nothing
        Me.mi_contocf.NTSRepositoryItemMemo = Nothing
        Me.mi_contocf.NTSRepositoryItemText = Nothing
        Me.mi_contocf.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mi_contocf.OptionsFilter.AllowFilter = False
        Me.mi_contocf.Visible = True
        Me.mi_contocf.VisibleIndex = 14
        '
        'xx_contocf
        '
        Me.xx_contocf.AppearanceCell.Options.UseBackColor = True
        Me.xx_contocf.AppearanceCell.Options.UseTextOptions = True
        Me.xx_contocf.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_contocf.Caption = "Descr. Conto C/F"
        Me.xx_contocf.Enabled = True
        Me.xx_contocf.FieldName = "xx_contocf"
        Me.xx_contocf.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_contocf.Name = "xx_contocf"
        Me.xx_contocf.NTSRepositoryComboBox = Nothing
        Me.xx_contocf.NTSRepositoryItemCheck = Nothing
        Me.xx_contocf.NTSRepositoryItemMemo = Nothing
        Me.xx_contocf.NTSRepositoryItemText = Nothing
        Me.xx_contocf.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_contocf.OptionsFilter.AllowFilter = False
        Me.xx_contocf.Visible = True
        Me.xx_contocf.VisibleIndex = 15
        '
        'mi_flcee
        '
        Me.mi_flcee.AppearanceCell.Options.UseBackColor = True
        Me.mi_flcee.AppearanceCell.Options.UseTextOptions = True
        Me.mi_flcee.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.mi_flcee.Caption = "Natura operazione"
        Me.mi_flcee.Enabled = True
        Me.mi_flcee.FieldName = "mi_flcee"
        Me.mi_flcee.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_flcee.Name = "mi_flcee"
        Me.mi_flcee.NTSRepositoryComboBox = Nothing
        Me.mi_flcee.NTSRepositoryItemCheck = Nothing
        Me.mi_flcee.NTSRepositoryItemMemo = Nothing
        Me.mi_flcee.NTSRepositoryItemText = Nothing
        Me.mi_flcee.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mi_flcee.OptionsFilter.AllowFilter = False
        Me.mi_flcee.Visible = True
        Me.mi_flcee.VisibleIndex = 16
        '
        'mi_causale
        '
        Me.mi_causale.AppearanceCell.Options.UseBackColor = True
        Me.mi_causale.AppearanceCell.Options.UseTextOptions = True
        Me.mi_causale.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.mi_causale.Caption = "Causale"
        Me.mi_causale.Enabled = True
        Me.mi_causale.FieldName = "mi_causale"
        Me.mi_causale.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.mi_causale.Name = "mi_causale"
        Me.mi_causale.NTSRepositoryComboBox = Nothing
        Me.mi_causale.NTSRepositoryItemCheck = Nothing
        Me.mi_causale.NTSRepositoryItemMemo = Nothing
        Me.mi_causale.NTSRepositoryItemText = Nothing
        Me.mi_causale.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.mi_causale.OptionsFilter.AllowFilter = False
        Me.mi_causale.Visible = True
        Me.mi_causale.VisibleIndex = 17
        '
        'xx_causale
        '
        Me.xx_causale.AppearanceCell.Options.UseBackColor = True
        Me.xx_causale.AppearanceCell.Options.UseTextOptions = True
        Me.xx_causale.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_causale.Caption = "Descr. causale"
        Me.xx_causale.Enabled = True
        Me.xx_causale.FieldName = "xx_causale"
        Me.xx_causale.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_causale.Name = "xx_causale"
        Me.xx_causale.NTSRepositoryComboBox = Nothing
        Me.xx_causale.NTSRepositoryItemCheck = Nothing
        Me.xx_causale.NTSRepositoryItemMemo = Nothing
        Me.xx_causale.NTSRepositoryItemText = Nothing
        Me.xx_causale.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_causale.OptionsFilter.AllowFilter = False
        Me.xx_causale.Visible = True
        Me.xx_causale.VisibleIndex = 18
        '
        'an_stato
        '
        Me.an_stato.AppearanceCell.Options.UseBackColor = True
        Me.an_stato.AppearanceCell.Options.UseTextOptions = True
        Me.an_stato.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.an_stato.Caption = "Stato"
        Me.an_stato.Enabled = True
        Me.an_stato.FieldName = "an_stato"
        Me.an_stato.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.an_stato.Name = "an_stato"
        Me.an_stato.NTSRepositoryComboBox = Nothing
        Me.an_stato.NTSRepositoryItemCheck = Nothing
        Me.an_stato.NTSRepositoryItemMemo = Nothing
        Me.an_stato.NTSRepositoryItemText = Nothing
        Me.an_stato.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.an_stato.OptionsFilter.AllowFilter = False
        Me.an_stato.Visible = True
        Me.an_stato.VisibleIndex = 19
        '
        'an_tpsogiva
        '
        Me.an_tpsogiva.AppearanceCell.Options.UseBackColor = True
        Me.an_tpsogiva.AppearanceCell.Options.UseTextOptions = True
        Me.an_tpsogiva.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.an_tpsogiva.Caption = "Tipo soggetto Iva"
        Me.an_tpsogiva.Enabled = True
        Me.an_tpsogiva.FieldName = "an_tpsogiva"
        Me.an_tpsogiva.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.an_tpsogiva.Name = "an_tpsogiva"
        Me.an_tpsogiva.NTSRepositoryComboBox = Nothing
        Me.an_tpsogiva.NTSRepositoryItemCheck = Nothing
        Me.an_tpsogiva.NTSRepositoryItemMemo = Nothing
        Me.an_tpsogiva.NTSRepositoryItemText = Nothing
        Me.an_tpsogiva.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.an_tpsogiva.OptionsFilter.AllowFilter = False
        Me.an_tpsogiva.Visible = True
        Me.an_tpsogiva.VisibleIndex = 20
        '
        'an_codnscol
        '
        Me.an_codnscol.AppearanceCell.Options.UseBackColor = True
        Me.an_codnscol.AppearanceCell.Options.UseTextOptions = True
        Me.an_codnscol.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.an_codnscol.Caption = "Cod. nostro c/o loro"
        Me.an_codnscol.Enabled = True
        Me.an_codnscol.FieldName = "an_codnscol"
        Me.an_codnscol.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.an_codnscol.Name = "an_codnscol"
        Me.an_codnscol.NTSRepositoryComboBox = Nothing
        Me.an_codnscol.NTSRepositoryItemCheck = Nothing
        Me.an_codnscol.NTSRepositoryItemMemo = Nothing
        Me.an_codnscol.NTSRepositoryItemText = Nothing
        Me.an_codnscol.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.an_codnscol.OptionsFilter.AllowFilter = False
        Me.an_codnscol.Visible = True
        Me.an_codnscol.VisibleIndex = 21
        '
        'tlbApriPN
        '
        Me.tlbApriPN.Caption = "Apri registrazione di Prima Nota"
        Me.tlbApriPN.Glyph = CType(resources.GetObject("tlbApriPN.Glyph"), System.Drawing.Image)
        Me.tlbApriPN.Id = 22
        Me.tlbApriPN.ItemShortcut = New DevExpress.XtraBars.BarShortcut(System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F3)
        Me.tlbApriPN.Name = "tlbApriPN"
        Me.tlbApriPN.Visible = True
        '
        'FRMEFREES
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(696, 352)
        Me.Controls.Add(Me.grRees)
        Me.Controls.Add(Me.barDockControlLeft)
        Me.Controls.Add(Me.barDockControlRight)
        Me.Controls.Add(Me.barDockControlBottom)
        Me.Controls.Add(Me.barDockControlTop)
        Me.MinimizeBox = False
        Me.Name = "FRMEFREES"
        Me.Text = "VISUALIZZAZIONE REGISTRAZIONI ESCLUSE"
        CType(Me.NtsBarManager1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grRees, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvRees, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Public WithEvents grRees As SytaVan.NTSGrid
    Public WithEvents grvRees As SytaVan.NTSGridView
    Public WithEvents mi_datreg As SytaVan.NTSGridColumn
    Public WithEvents mi_numreg As SytaVan.NTSGridColumn
    Public WithEvents mi_datreg3 As SytaVan.NTSGridColumn
    Public WithEvents mi_tregiva As SytaVan.NTSGridColumn
    Public WithEvents mi_nregiva As SytaVan.NTSGridColumn
    Public WithEvents xx_imponib As SytaVan.NTSGridColumn
    Public WithEvents xx_importo As SytaVan.NTSGridColumn
    Public WithEvents mi_datdoc As SytaVan.NTSGridColumn
    Public WithEvents mi_alfdoc As SytaVan.NTSGridColumn
    Public WithEvents mi_numdoc As SytaVan.NTSGridColumn
    Public WithEvents mi_codiva As SytaVan.NTSGridColumn
    Public WithEvents xx_codiva As SytaVan.NTSGridColumn
    Public WithEvents mi_contocf As SytaVan.NTSGridColumn
    Public WithEvents xx_contocf As SytaVan.NTSGridColumn
    Public WithEvents mi_flcee As SytaVan.NTSGridColumn
    Public WithEvents mi_causale As SytaVan.NTSGridColumn
    Public WithEvents xx_causale As SytaVan.NTSGridColumn
    Public WithEvents mi_numpro As SytaVan.NTSGridColumn
    Public WithEvents mi_darave As SytaVan.NTSGridColumn
    Public WithEvents an_stato As SytaVan.NTSGridColumn
    Public WithEvents an_tpsogiva As SytaVan.NTSGridColumn
    Public WithEvents an_codnscol As SytaVan.NTSGridColumn

    Public WithEvents tlbApriPN As SytaVan.NTSBarButtonItem

End Class

Partial Public Class FRMEFSPES
    Inherits FRM__CHIL

#Region " Windows Form Designer generated code "

    Private Sub InitializeComponentPart3()

        '
        'grvTestate
        '
        Me.grvTestate.Name = "grvTestate"
        Me.grvTestate.NTSAllowDelete = True
        Me.grvTestate.NTSAllowInsert = True
        Me.grvTestate.NTSAllowUpdate = True
        Me.grvTestate.NTSMenuContext = Nothing
        Me.grvTestate.OptionsCustomization.AllowRowSizing = True
        Me.grvTestate.OptionsFilter.AllowFilterEditor = False
        Me.grvTestate.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvTestate.OptionsNavigation.UseTabKey = False
        Me.grvTestate.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvTestate.OptionsView.ColumnAutoWidth = False
        Me.grvTestate.OptionsView.EnableAppearanceEvenRow = True
        Me.grvTestate.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvTestate.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvTestate.OptionsView.ShowGroupPanel = False
        Me.grvTestate.RowHeight = 16
        '
        'xxx_sel
        '
        Me.xxx_sel.AppearanceCell.Options.UseBackColor = True
        Me.xxx_sel.AppearanceCell.Options.UseTextOptions = True
        Me.xxx_sel.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xxx_sel.Caption = "Seleziona"
        Me.xxx_sel.Enabled = True
        Me.xxx_sel.FieldName = "xxx_sel"
        Me.xxx_sel.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xxx_sel.Name = "xxx_sel"
        Me.xxx_sel.NTSRepositoryComboBox = Nothing
        Me.xxx_sel.NTSRepositoryItemCheck = Nothing
        Me.xxx_sel.NTSRepositoryItemMemo = Nothing
        Me.xxx_sel.NTSRepositoryItemText = Nothing
        Me.xxx_sel.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xxx_sel.OptionsFilter.AllowFilter = False
        Me.xxx_sel.Visible = True
        Me.xxx_sel.VisibleIndex = 0
        '
        'spt_quadro
        '
        Me.spt_quadro.AppearanceCell.Options.UseBackColor = True
        Me.spt_quadro.AppearanceCell.Options.UseTextOptions = True
        Me.spt_quadro.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_quadro.Caption = "Quadro"
        Me.spt_quadro.Enabled = False
        Me.spt_quadro.FieldName = "spt_quadro"
        Me.spt_quadro.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_quadro.Name = "spt_quadro"
        Me.spt_quadro.NTSRepositoryComboBox = Nothing
        Me.spt_quadro.NTSRepositoryItemCheck = Nothing
        Me.spt_quadro.NTSRepositoryItemMemo = Nothing
        Me.spt_quadro.NTSRepositoryItemText = Nothing
        Me.spt_quadro.OptionsColumn.AllowEdit = False
        Me.spt_quadro.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_quadro.OptionsColumn.ReadOnly = True
        Me.spt_quadro.OptionsFilter.AllowFilter = False
        '
        'spt_tipopbl
        '
        Me.spt_tipopbl.AppearanceCell.Options.UseBackColor = True
        Me.spt_tipopbl.AppearanceCell.Options.UseTextOptions = True
        Me.spt_tipopbl.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_tipopbl.Caption = "Op. Black List"
        Me.spt_tipopbl.Enabled = False
        Me.spt_tipopbl.FieldName = "spt_tipopbl"
        Me.spt_tipopbl.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_tipopbl.Name = "spt_tipopbl"
        Me.spt_tipopbl.NTSRepositoryComboBox = Nothing
        Me.spt_tipopbl.NTSRepositoryItemCheck = Nothing
        Me.spt_tipopbl.NTSRepositoryItemMemo = Nothing
        Me.spt_tipopbl.NTSRepositoryItemText = Nothing
        Me.spt_tipopbl.OptionsColumn.AllowEdit = False
        Me.spt_tipopbl.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_tipopbl.OptionsColumn.ReadOnly = True
        Me.spt_tipopbl.OptionsFilter.AllowFilter = False
        Me.spt_tipopbl.Visible = True
        Me.spt_tipopbl.VisibleIndex = 1
        '
        'spt_idencf
        '
        Me.spt_idencf.AppearanceCell.Options.UseBackColor = True
        Me.spt_idencf.AppearanceCell.Options.UseTextOptions = True
        Me.spt_idencf.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_idencf.Caption = "Conto C/F"
        Me.spt_idencf.Enabled = False
        Me.spt_idencf.FieldName = "spt_idencf"
        Me.spt_idencf.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_idencf.Name = "spt_idencf"
        Me.spt_idencf.NTSRepositoryComboBox = Nothing
        Me.spt_idencf.NTSRepositoryItemCheck = Nothing
        Me.spt_idencf.NTSRepositoryItemMemo = Nothing
        Me.spt_idencf.NTSRepositoryItemText = Nothing
        Me.spt_idencf.OptionsColumn.AllowEdit = False
        Me.spt_idencf.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_idencf.OptionsColumn.ReadOnly = True
        Me.spt_idencf.OptionsFilter.AllowFilter = False
        Me.spt_idencf.Visible = True
        Me.spt_idencf.VisibleIndex = 2
        Me.spt_idencf.Width = 100
        '
        'spt_tipoconto
        '
        Me.spt_tipoconto.AppearanceCell.Options.UseBackColor = True
        Me.spt_tipoconto.AppearanceCell.Options.UseTextOptions = True
        Me.spt_tipoconto.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_tipoconto.Caption = "Tipo conto"
        Me.spt_tipoconto.Enabled = False
        Me.spt_tipoconto.FieldName = "spt_tipoconto"
        Me.spt_tipoconto.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_tipoconto.Name = "spt_tipoconto"
        Me.spt_tipoconto.NTSRepositoryComboBox = Nothing
        Me.spt_tipoconto.NTSRepositoryItemCheck = Nothing
        Me.spt_tipoconto.NTSRepositoryItemMemo = Nothing
        Me.spt_tipoconto.NTSRepositoryItemText = Nothing
        Me.spt_tipoconto.OptionsColumn.AllowEdit = False
        Me.spt_tipoconto.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_tipoconto.OptionsColumn.ReadOnly = True
        Me.spt_tipoconto.OptionsFilter.AllowFilter = False
        Me.spt_tipoconto.Visible = True
        Me.spt_tipoconto.VisibleIndex = 3
        '
        'spt_conto
        '
        Me.spt_conto.AppearanceCell.Options.UseBackColor = True
        Me.spt_conto.AppearanceCell.Options.UseTextOptions = True
        Me.spt_conto.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_conto.Caption = "Conto"
        Me.spt_conto.Enabled = True
        Me.spt_conto.FieldName = "spt_conto"
        Me.spt_conto.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_conto.Name = "spt_conto"
        Me.spt_conto.NTSRepositoryComboBox = Nothing
        Me.spt_conto.NTSRepositoryItemCheck = Nothing
        Me.spt_conto.NTSRepositoryItemMemo = Nothing
        Me.spt_conto.NTSRepositoryItemText = Nothing
        Me.spt_conto.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_conto.OptionsFilter.AllowFilter = False
        Me.spt_conto.Visible = True
        Me.spt_conto.VisibleIndex = 4
        '
        'xx_conto
        '
        Me.xx_conto.AppearanceCell.Options.UseBackColor = True
        Me.xx_conto.AppearanceCell.Options.UseTextOptions = True
        Me.xx_conto.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_conto.Caption = "Descr. conto"
        Me.xx_conto.Enabled = False
        Me.xx_conto.FieldName = "xx_conto"
        Me.xx_conto.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_conto.Name = "xx_conto"
        Me.xx_conto.NTSRepositoryComboBox = Nothing
        Me.xx_conto.NTSRepositoryItemCheck = Nothing
        Me.xx_conto.NTSRepositoryItemMemo = Nothing
        Me.xx_conto.NTSRepositoryItemText = Nothing
        Me.xx_conto.OptionsColumn.AllowEdit = False
        Me.xx_conto.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_conto.OptionsColumn.ReadOnly = True
        Me.xx_conto.OptionsFilter.AllowFilter = False
        Me.xx_conto.Visible = True
        Me.xx_conto.VisibleIndex = 5
        '
        'spt_pariva
        '
        Me.spt_pariva.AppearanceCell.Options.UseBackColor = True
        Me.spt_pariva.AppearanceCell.Options.UseTextOptions = True
        Me.spt_pariva.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_pariva.Caption = "Partita Iva"
        Me.spt_pariva.Enabled = True
        Me.spt_pariva.FieldName = "spt_pariva"
        Me.spt_pariva.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_pariva.Name = "spt_pariva"
        Me.spt_pariva.NTSRepositoryComboBox = Nothing
        Me.spt_pariva.NTSRepositoryItemCheck = Nothing
        Me.spt_pariva.NTSRepositoryItemMemo = Nothing
        Me.spt_pariva.NTSRepositoryItemText = Nothing
        Me.spt_pariva.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_pariva.OptionsFilter.AllowFilter = False
        Me.spt_pariva.Visible = True
        Me.spt_pariva.VisibleIndex = 6
        Me.spt_pariva.Width = 113
        '
        'spt_codfis
        '
        Me.spt_codfis.AppearanceCell.Options.UseBackColor = True
        Me.spt_codfis.AppearanceCell.Options.UseTextOptions = True
        Me.spt_codfis.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_codfis.Caption = "Codice Fiscale"
        Me.spt_codfis.Enabled = True
        Me.spt_codfis.FieldName = "spt_codfis"
        Me.spt_codfis.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_codfis.Name = "spt_codfis"
        Me.spt_codfis.NTSRepositoryComboBox = Nothing
        Me.spt_codfis.NTSRepositoryItemCheck = Nothing
        Me.spt_codfis.NTSRepositoryItemMemo = Nothing
        Me.spt_codfis.NTSRepositoryItemText = Nothing
        Me.spt_codfis.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_codfis.OptionsFilter.AllowFilter = False
        Me.spt_codfis.Visible = True
        Me.spt_codfis.VisibleIndex = 7
        Me.spt_codfis.Width = 119
        '
        'spt_cognome
        '
        Me.spt_cognome.AppearanceCell.Options.UseBackColor = True
        Me.spt_cognome.AppearanceCell.Options.UseTextOptions = True
        Me.spt_cognome.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_cognome.Caption = "Cognome"
        Me.spt_cognome.Enabled = True
        Me.spt_cognome.FieldName = "spt_cognome"
        Me.spt_cognome.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_cognome.Name = "spt_cognome"
        Me.spt_cognome.NTSRepositoryComboBox = Nothing
        Me.spt_cognome.NTSRepositoryItemCheck = Nothing
        Me.spt_cognome.NTSRepositoryItemMemo = Nothing
        Me.spt_cognome.NTSRepositoryItemText = Nothing
        Me.spt_cognome.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_cognome.OptionsFilter.AllowFilter = False
        Me.spt_cognome.Visible = True
        Me.spt_cognome.VisibleIndex = 8
        Me.spt_cognome.Width = 150
        '
        'spt_nome
        '
        Me.spt_nome.AppearanceCell.Options.UseBackColor = True
        Me.spt_nome.AppearanceCell.Options.UseTextOptions = True
        Me.spt_nome.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_nome.Caption = "Nome"
        Me.spt_nome.Enabled = True
        Me.spt_nome.FieldName = "spt_nome"
        Me.spt_nome.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_nome.Name = "spt_nome"
        Me.spt_nome.NTSRepositoryComboBox = Nothing
        Me.spt_nome.NTSRepositoryItemCheck = Nothing
        Me.spt_nome.NTSRepositoryItemMemo = Nothing
        Me.spt_nome.NTSRepositoryItemText = Nothing
        Me.spt_nome.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_nome.OptionsFilter.AllowFilter = False
        Me.spt_nome.Visible = True
        Me.spt_nome.VisibleIndex = 9
        '
        'spt_ragsoc
        '
        Me.spt_ragsoc.AppearanceCell.Options.UseBackColor = True
        Me.spt_ragsoc.AppearanceCell.Options.UseTextOptions = True
        Me.spt_ragsoc.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_ragsoc.Caption = "Ragione sociale"
        Me.spt_ragsoc.Enabled = True
        Me.spt_ragsoc.FieldName = "spt_ragsoc"
        Me.spt_ragsoc.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_ragsoc.Name = "spt_ragsoc"
        Me.spt_ragsoc.NTSRepositoryComboBox = Nothing
        Me.spt_ragsoc.NTSRepositoryItemCheck = Nothing
        Me.spt_ragsoc.NTSRepositoryItemMemo = Nothing
        Me.spt_ragsoc.NTSRepositoryItemText = Nothing
        Me.spt_ragsoc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_ragsoc.OptionsFilter.AllowFilter = False
        Me.spt_ragsoc.Visible = True
        Me.spt_ragsoc.VisibleIndex = 10
        '
        'spt_datnasc
        '
        Me.spt_datnasc.AppearanceCell.Options.UseBackColor = True
        Me.spt_datnasc.AppearanceCell.Options.UseTextOptions = True
        Me.spt_datnasc.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_datnasc.Caption = "Data di nascita"
        Me.spt_datnasc.Enabled = True
        Me.spt_datnasc.FieldName = "spt_datnasc"
        Me.spt_datnasc.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_datnasc.Name = "spt_datnasc"
        Me.spt_datnasc.NTSRepositoryComboBox = Nothing
        Me.spt_datnasc.NTSRepositoryItemCheck = Nothing
        Me.spt_datnasc.NTSRepositoryItemMemo = Nothing
        Me.spt_datnasc.NTSRepositoryItemText = Nothing
        Me.spt_datnasc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_datnasc.OptionsFilter.AllowFilter = False
        Me.spt_datnasc.Visible = True
        Me.spt_datnasc.VisibleIndex = 11
        '
        'spt_comuest
        '
        Me.spt_comuest.AppearanceCell.Options.UseBackColor = True
        Me.spt_comuest.AppearanceCell.Options.UseTextOptions = True
        Me.spt_comuest.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_comuest.Caption = "Comune/stato estero nasc."
        Me.spt_comuest.Enabled = True
        Me.spt_comuest.FieldName = "spt_comuest"
        Me.spt_comuest.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_comuest.Name = "spt_comuest"
        Me.spt_comuest.NTSRepositoryComboBox = Nothing
        Me.spt_comuest.NTSRepositoryItemCheck = Nothing
        Me.spt_comuest.NTSRepositoryItemMemo = Nothing
        Me.spt_comuest.NTSRepositoryItemText = Nothing
        Me.spt_comuest.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_comuest.OptionsFilter.AllowFilter = False
        Me.spt_comuest.Visible = True
        Me.spt_comuest.VisibleIndex = 12
        '
        'spt_provest
        '
        Me.spt_provest.AppearanceCell.Options.UseBackColor = True
        Me.spt_provest.AppearanceCell.Options.UseTextOptions = True
        Me.spt_provest.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_provest.Caption = "Prov. nasc."
        Me.spt_provest.Enabled = True
        Me.spt_provest.FieldName = "spt_provest"
        Me.spt_provest.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_provest.Name = "spt_provest"
        Me.spt_provest.NTSRepositoryComboBox = Nothing
        Me.spt_provest.NTSRepositoryItemCheck = Nothing
        Me.spt_provest.NTSRepositoryItemMemo = Nothing
        Me.spt_provest.NTSRepositoryItemText = Nothing
        Me.spt_provest.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_provest.OptionsFilter.AllowFilter = False
        Me.spt_provest.Visible = True
        Me.spt_provest.VisibleIndex = 13
        '
        'spt_statestnasc
        '
        Me.spt_statestnasc.AppearanceCell.Options.UseBackColor = True
        Me.spt_statestnasc.AppearanceCell.Options.UseTextOptions = True
        Me.spt_statestnasc.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_statestnasc.Caption = "Stato PF"
        Me.spt_statestnasc.Enabled = True
        Me.spt_statestnasc.FieldName = "spt_statestnasc"
        Me.spt_statestnasc.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_statestnasc.Name = "spt_statestnasc"
        Me.spt_statestnasc.NTSRepositoryComboBox = Nothing
        Me.spt_statestnasc.NTSRepositoryItemCheck = Nothing
        Me.spt_statestnasc.NTSRepositoryItemMemo = Nothing
        Me.spt_statestnasc.NTSRepositoryItemText = Nothing
        Me.spt_statestnasc.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_statestnasc.OptionsFilter.AllowFilter = False
        Me.spt_statestnasc.Visible = True
        Me.spt_statestnasc.VisibleIndex = 14
        '
        'spt_cittest
        '
        Me.spt_cittest.AppearanceCell.Options.UseBackColor = True
        Me.spt_cittest.AppearanceCell.Options.UseTextOptions = True
        Me.spt_cittest.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_cittest.Caption = "Città"
        Me.spt_cittest.Enabled = True
        Me.spt_cittest.FieldName = "spt_cittest"
        Me.spt_cittest.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_cittest.Name = "spt_cittest"
        Me.spt_cittest.NTSRepositoryComboBox = Nothing
        Me.spt_cittest.NTSRepositoryItemCheck = Nothing
        Me.spt_cittest.NTSRepositoryItemMemo = Nothing
        Me.spt_cittest.NTSRepositoryItemText = Nothing
        Me.spt_cittest.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_cittest.OptionsFilter.AllowFilter = False
        Me.spt_cittest.Visible = True
        Me.spt_cittest.VisibleIndex = 15
        '
        'spt_statest
        '
        Me.spt_statest.AppearanceCell.Options.UseBackColor = True
        Me.spt_statest.AppearanceCell.Options.UseTextOptions = True
        Me.spt_statest.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_statest.Caption = "Stato"
        Me.spt_statest.Enabled = True
        Me.spt_statest.FieldName = "spt_statest"
        Me.spt_statest.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_statest.Name = "spt_statest"
        Me.spt_statest.NTSRepositoryComboBox = Nothing
        Me.spt_statest.NTSRepositoryItemCheck = Nothing
        Me.spt_statest.NTSRepositoryItemMemo = Nothing
        Me.spt_statest.NTSRepositoryItemText = Nothing
        Me.spt_statest.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_statest.OptionsFilter.AllowFilter = False
        Me.spt_statest.Visible = True
        Me.spt_statest.VisibleIndex = 16
        '
        'xx_desstat
        '
        Me.xx_desstat.AppearanceCell.Options.UseBackColor = True
        Me.xx_desstat.AppearanceCell.Options.UseTextOptions = True
        Me.xx_desstat.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_desstat.Caption = "Descr. stato"
        Me.xx_desstat.Enabled = True
        Me.xx_desstat.FieldName = "xx_desstat"
        Me.xx_desstat.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_desstat.Name = "xx_desstat"
        Me.xx_desstat.NTSRepositoryComboBox = Nothing
        Me.xx_desstat.NTSRepositoryItemCheck = Nothing
        Me.xx_desstat.NTSRepositoryItemMemo = Nothing
        Me.xx_desstat.NTSRepositoryItemText = Nothing
        Me.xx_desstat.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.xx_desstat.OptionsFilter.AllowFilter = False
        Me.xx_desstat.Visible = True
        Me.xx_desstat.VisibleIndex = 17
        '
        'spt_indirest
        '
        Me.spt_indirest.AppearanceCell.Options.UseBackColor = True
        Me.spt_indirest.AppearanceCell.Options.UseTextOptions = True
        Me.spt_indirest.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_indirest.Caption = "Indirizzo"
        Me.spt_indirest.Enabled = True
        Me.spt_indirest.FieldName = "spt_indirest"
        Me.spt_indirest.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_indirest.Name = "spt_indirest"
        Me.spt_indirest.NTSRepositoryComboBox = Nothing
        Me.spt_indirest.NTSRepositoryItemCheck = Nothing
        Me.spt_indirest.NTSRepositoryItemMemo = Nothing
        Me.spt_indirest.NTSRepositoryItemText = Nothing
        Me.spt_indirest.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_indirest.OptionsFilter.AllowFilter = False
        Me.spt_indirest.Visible = True
        Me.spt_indirest.VisibleIndex = 18
        '
        'spt_idiva
        '
        Me.spt_idiva.AppearanceCell.Options.UseBackColor = True
        Me.spt_idiva.AppearanceCell.Options.UseTextOptions = True
        Me.spt_idiva.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_idiva.Caption = "ID Iva"
        Me.spt_idiva.Enabled = True
        Me.spt_idiva.FieldName = "spt_idiva"
        Me.spt_idiva.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_idiva.Name = "spt_idiva"
        Me.spt_idiva.NTSRepositoryComboBox = Nothing
        Me.spt_idiva.NTSRepositoryItemCheck = Nothing
        Me.spt_idiva.NTSRepositoryItemMemo = Nothing
        Me.spt_idiva.NTSRepositoryItemText = Nothing
        Me.spt_idiva.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_idiva.OptionsFilter.AllowFilter = False
        Me.spt_idiva.Visible = True
        Me.spt_idiva.VisibleIndex = 19
        '
        'spt_imponibatt
        '
        Me.spt_imponibatt.AppearanceCell.Options.UseBackColor = True
        Me.spt_imponibatt.AppearanceCell.Options.UseTextOptions = True
        Me.spt_imponibatt.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_imponibatt.Caption = "Importo o imponibile"
        Me.spt_imponibatt.Enabled = False
        Me.spt_imponibatt.FieldName = "spt_imponibatt"
        Me.spt_imponibatt.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_imponibatt.Name = "spt_imponibatt"
        Me.spt_imponibatt.NTSRepositoryComboBox = Nothing
        Me.spt_imponibatt.NTSRepositoryItemCheck = Nothing
        Me.spt_imponibatt.NTSRepositoryItemMemo = Nothing
        Me.spt_imponibatt.NTSRepositoryItemText = Nothing
        Me.spt_imponibatt.OptionsColumn.AllowEdit = False
        Me.spt_imponibatt.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_imponibatt.OptionsColumn.ReadOnly = True
        Me.spt_imponibatt.OptionsFilter.AllowFilter = False
        Me.spt_imponibatt.Visible = True
        Me.spt_imponibatt.VisibleIndex = 20
        '
        'spt_impostaatt
        '
        Me.spt_impostaatt.AppearanceCell.Options.UseBackColor = True
        Me.spt_impostaatt.AppearanceCell.Options.UseTextOptions = True
        Me.spt_impostaatt.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_impostaatt.Caption = "Imposta"
        Me.spt_impostaatt.Enabled = False
        Me.spt_impostaatt.FieldName = "spt_impostaatt"
        Me.spt_impostaatt.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_impostaatt.Name = "spt_impostaatt"
        Me.spt_impostaatt.NTSRepositoryComboBox = Nothing
        Me.spt_impostaatt.NTSRepositoryItemCheck = Nothing
        Me.spt_impostaatt.NTSRepositoryItemMemo = Nothing
        Me.spt_impostaatt.NTSRepositoryItemText = Nothing
        Me.spt_impostaatt.OptionsColumn.AllowEdit = False
        Me.spt_impostaatt.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_impostaatt.OptionsColumn.ReadOnly = True
        Me.spt_impostaatt.OptionsFilter.AllowFilter = False
        Me.spt_impostaatt.Visible = True
        Me.spt_impostaatt.VisibleIndex = 21
        '
        'spt_ivanonespatt
        '
        Me.spt_ivanonespatt.AppearanceCell.Options.UseBackColor = True
        Me.spt_ivanonespatt.AppearanceCell.Options.UseTextOptions = True
        Me.spt_ivanonespatt.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_ivanonespatt.Caption = "Op. Iva non esp./op. non sogg. merci BL"
        Me.spt_ivanonespatt.Enabled = False
        Me.spt_ivanonespatt.FieldName = "spt_ivanonespatt"
        Me.spt_ivanonespatt.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_ivanonespatt.Name = "spt_ivanonespatt"
        Me.spt_ivanonespatt.NTSRepositoryComboBox = Nothing
        Me.spt_ivanonespatt.NTSRepositoryItemCheck = Nothing
        Me.spt_ivanonespatt.NTSRepositoryItemMemo = Nothing
        Me.spt_ivanonespatt.NTSRepositoryItemText = Nothing
        Me.spt_ivanonespatt.OptionsColumn.AllowEdit = False
        Me.spt_ivanonespatt.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_ivanonespatt.OptionsColumn.ReadOnly = True
        Me.spt_ivanonespatt.OptionsFilter.AllowFilter = False
        Me.spt_ivanonespatt.Visible = True
        Me.spt_ivanonespatt.VisibleIndex = 22
        '
        'spt_impserv
        '
        Me.spt_impserv.AppearanceCell.Options.UseBackColor = True
        Me.spt_impserv.AppearanceCell.Options.UseTextOptions = True
        Me.spt_impserv.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_impserv.Caption = "Imp. prest servizi"
        Me.spt_impserv.Enabled = False
        Me.spt_impserv.FieldName = "spt_impserv"
        Me.spt_impserv.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_impserv.Name = "spt_impserv"
        Me.spt_impserv.NTSRepositoryComboBox = Nothing
        Me.spt_impserv.NTSRepositoryItemCheck = Nothing
        Me.spt_impserv.NTSRepositoryItemMemo = Nothing
        Me.spt_impserv.NTSRepositoryItemText = Nothing
        Me.spt_impserv.OptionsColumn.AllowEdit = False
        Me.spt_impserv.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_impserv.OptionsColumn.ReadOnly = True
        Me.spt_impserv.OptionsFilter.AllowFilter = False
        Me.spt_impserv.Visible = True
        Me.spt_impserv.VisibleIndex = 23
        '
        'spt_imponibvaratt
        '
        Me.spt_imponibvaratt.AppearanceCell.Options.UseBackColor = True
        Me.spt_imponibvaratt.AppearanceCell.Options.UseTextOptions = True
        Me.spt_imponibvaratt.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_imponibvaratt.Caption = "Impon. note variaz. att."
        Me.spt_imponibvaratt.Enabled = False
        Me.spt_imponibvaratt.FieldName = "spt_imponibvaratt"
        Me.spt_imponibvaratt.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_imponibvaratt.Name = "spt_imponibvaratt"
        Me.spt_imponibvaratt.NTSRepositoryComboBox = Nothing
        Me.spt_imponibvaratt.NTSRepositoryItemCheck = Nothing
        Me.spt_imponibvaratt.NTSRepositoryItemMemo = Nothing
        Me.spt_imponibvaratt.NTSRepositoryItemText = Nothing
        Me.spt_imponibvaratt.OptionsColumn.AllowEdit = False
        Me.spt_imponibvaratt.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_imponibvaratt.OptionsColumn.ReadOnly = True
        Me.spt_imponibvaratt.OptionsFilter.AllowFilter = False
        Me.spt_imponibvaratt.Visible = True
        Me.spt_imponibvaratt.VisibleIndex = 24
        '
        'spt_impvaratt
        '
        Me.spt_impvaratt.AppearanceCell.Options.UseBackColor = True
        Me.spt_impvaratt.AppearanceCell.Options.UseTextOptions = True
        Me.spt_impvaratt.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_impvaratt.Caption = "Imposta note variaz. att."
        Me.spt_impvaratt.Enabled = False
        Me.spt_impvaratt.FieldName = "spt_impvaratt"
        Me.spt_impvaratt.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_impvaratt.Name = "spt_impvaratt"
        Me.spt_impvaratt.NTSRepositoryComboBox = Nothing
        Me.spt_impvaratt.NTSRepositoryItemCheck = Nothing
        Me.spt_impvaratt.NTSRepositoryItemMemo = Nothing
        Me.spt_impvaratt.NTSRepositoryItemText = Nothing
        Me.spt_impvaratt.OptionsColumn.AllowEdit = False
        Me.spt_impvaratt.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_impvaratt.OptionsColumn.ReadOnly = True
        Me.spt_impvaratt.OptionsFilter.AllowFilter = False
        Me.spt_impvaratt.Visible = True
        Me.spt_impvaratt.VisibleIndex = 25
        '
        'spt_imponibpass
        '
        Me.spt_imponibpass.AppearanceCell.Options.UseBackColor = True
        Me.spt_imponibpass.AppearanceCell.Options.UseTextOptions = True
        Me.spt_imponibpass.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_imponibpass.Caption = "Impon. op. pass. aggr."
        Me.spt_imponibpass.Enabled = False
        Me.spt_imponibpass.FieldName = "spt_imponibpass"
        Me.spt_imponibpass.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_imponibpass.Name = "spt_imponibpass"
        Me.spt_imponibpass.NTSRepositoryComboBox = Nothing
        Me.spt_imponibpass.NTSRepositoryItemCheck = Nothing
        Me.spt_imponibpass.NTSRepositoryItemMemo = Nothing
        Me.spt_imponibpass.NTSRepositoryItemText = Nothing
        Me.spt_imponibpass.OptionsColumn.AllowEdit = False
        Me.spt_imponibpass.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_imponibpass.OptionsColumn.ReadOnly = True
        Me.spt_imponibpass.OptionsFilter.AllowFilter = False
        Me.spt_imponibpass.Visible = True
        Me.spt_imponibpass.VisibleIndex = 26
        '
        'spt_impostapass
        '
        Me.spt_impostapass.AppearanceCell.Options.UseBackColor = True
        Me.spt_impostapass.AppearanceCell.Options.UseTextOptions = True
        Me.spt_impostapass.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_impostapass.Caption = "Imposta op. pass. aggr."
        Me.spt_impostapass.Enabled = False
        Me.spt_impostapass.FieldName = "spt_impostapass"
        Me.spt_impostapass.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_impostapass.Name = "spt_impostapass"
        Me.spt_impostapass.NTSRepositoryComboBox = Nothing
        Me.spt_impostapass.NTSRepositoryItemCheck = Nothing
        Me.spt_impostapass.NTSRepositoryItemMemo = Nothing
        Me.spt_impostapass.NTSRepositoryItemText = Nothing
        Me.spt_impostapass.OptionsColumn.AllowEdit = False
        Me.spt_impostapass.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_impostapass.OptionsColumn.ReadOnly = True
        Me.spt_impostapass.OptionsFilter.AllowFilter = False
        Me.spt_impostapass.Visible = True
        Me.spt_impostapass.VisibleIndex = 27
        '
        'spt_ivanonesppass
        '
        Me.spt_ivanonesppass.AppearanceCell.Options.UseBackColor = True
        Me.spt_ivanonesppass.AppearanceCell.Options.UseTextOptions = True
        Me.spt_ivanonesppass.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_ivanonesppass.Caption = "Op. Iva non esp./op. non sogg. BL"
        Me.spt_ivanonesppass.Enabled = False
        Me.spt_ivanonesppass.FieldName = "spt_ivanonesppass"
        Me.spt_ivanonesppass.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_ivanonesppass.Name = "spt_ivanonesppass"
        Me.spt_ivanonesppass.NTSRepositoryComboBox = Nothing
        Me.spt_ivanonesppass.NTSRepositoryItemCheck = Nothing
        Me.spt_ivanonesppass.NTSRepositoryItemMemo = Nothing
        Me.spt_ivanonesppass.NTSRepositoryItemText = Nothing
        Me.spt_ivanonesppass.OptionsColumn.AllowEdit = False
        Me.spt_ivanonesppass.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_ivanonesppass.OptionsColumn.ReadOnly = True
        Me.spt_ivanonesppass.OptionsFilter.AllowFilter = False
        Me.spt_ivanonesppass.Visible = True
        Me.spt_ivanonesppass.VisibleIndex = 28
        '
        'spt_imponibvarpass
        '
        Me.spt_imponibvarpass.AppearanceCell.Options.UseBackColor = True
        Me.spt_imponibvarpass.AppearanceCell.Options.UseTextOptions = True
        Me.spt_imponibvarpass.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_imponibvarpass.Caption = "Impon. note var. pass."
        Me.spt_imponibvarpass.Enabled = False
        Me.spt_imponibvarpass.FieldName = "spt_imponibvarpass"
        Me.spt_imponibvarpass.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_imponibvarpass.Name = "spt_imponibvarpass"
        Me.spt_imponibvarpass.NTSRepositoryComboBox = Nothing
        Me.spt_imponibvarpass.NTSRepositoryItemCheck = Nothing
        Me.spt_imponibvarpass.NTSRepositoryItemMemo = Nothing
        Me.spt_imponibvarpass.NTSRepositoryItemText = Nothing
        Me.spt_imponibvarpass.OptionsColumn.AllowEdit = False
        Me.spt_imponibvarpass.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_imponibvarpass.OptionsColumn.ReadOnly = True
        Me.spt_imponibvarpass.OptionsFilter.AllowFilter = False
        Me.spt_imponibvarpass.Visible = True
        Me.spt_imponibvarpass.VisibleIndex = 29
        '
        'spt_impvarpass
        '
        Me.spt_impvarpass.AppearanceCell.Options.UseBackColor = True
        Me.spt_impvarpass.AppearanceCell.Options.UseTextOptions = True
        Me.spt_impvarpass.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_impvarpass.Caption = "Imposta note var. pass."
        Me.spt_impvarpass.Enabled = False
        Me.spt_impvarpass.FieldName = "spt_impvarpass"
        Me.spt_impvarpass.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_impvarpass.Name = "spt_impvarpass"
        Me.spt_impvarpass.NTSRepositoryComboBox = Nothing
        Me.spt_impvarpass.NTSRepositoryItemCheck = Nothing
        Me.spt_impvarpass.NTSRepositoryItemMemo = Nothing
        Me.spt_impvarpass.NTSRepositoryItemText = Nothing
        Me.spt_impvarpass.OptionsColumn.AllowEdit = False
        Me.spt_impvarpass.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_impvarpass.OptionsColumn.ReadOnly = True
        Me.spt_impvarpass.OptionsFilter.AllowFilter = False
        Me.spt_impvarpass.Visible = True
        Me.spt_impvarpass.VisibleIndex = 30

    End Sub

#End Region

End Class

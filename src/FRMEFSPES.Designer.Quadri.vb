Partial Public Class FRMEFSPES
    Inherits FRM__CHIL

    Private Sub InitializeComponentPart4()
        '
        'xx_opattive
        '
        Me.xx_opattive.AppearanceCell.Options.UseBackColor = True
        Me.xx_opattive.AppearanceCell.Options.UseTextOptions = True
        Me.xx_opattive.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_opattive.Caption = "Op. attive"
        Me.xx_opattive.Enabled = False
        Me.xx_opattive.FieldName = "xx_opattive"
        Me.xx_opattive.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_opattive.Name = "xx_opattive"
        Me.xx_opattive.NTSRepositoryComboBox = Nothing
        Me.xx_opattive.NTSRepositoryItemCheck = Nothing
        Me.xx_opattive.NTSRepositoryItemMemo = Nothing
        Me.xx_opattive.NTSRepositoryItemText = Nothing
        Me.xx_opattive.OptionsColumn.AllowEdit = False
        Me.xx_opattive.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_opattive.OptionsColumn.ReadOnly = True
        Me.xx_opattive.OptionsFilter.AllowFilter = False
        Me.xx_opattive.Visible = True
        Me.xx_opattive.VisibleIndex = 31
        '
        'xx_oppassive
        '
        Me.xx_oppassive.AppearanceCell.Options.UseBackColor = True
        Me.xx_oppassive.AppearanceCell.Options.UseTextOptions = True
        Me.xx_oppassive.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_oppassive.Caption = "Op. passive"
        Me.xx_oppassive.Enabled = False
        Me.xx_oppassive.FieldName = "xx_oppassive"
        Me.xx_oppassive.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_oppassive.Name = "xx_oppassive"
        Me.xx_oppassive.NTSRepositoryComboBox = Nothing
        Me.xx_oppassive.NTSRepositoryItemCheck = Nothing
        Me.xx_oppassive.NTSRepositoryItemMemo = Nothing
        Me.xx_oppassive.NTSRepositoryItemText = Nothing
        Me.xx_oppassive.OptionsColumn.AllowEdit = False
        Me.xx_oppassive.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_oppassive.OptionsColumn.ReadOnly = True
        Me.xx_oppassive.OptionsFilter.AllowFilter = False
        Me.xx_oppassive.Visible = True
        Me.xx_oppassive.VisibleIndex = 32
        '
        'spt_picfok
        '
        Me.spt_picfok.AppearanceCell.Options.UseBackColor = True
        Me.spt_picfok.AppearanceCell.Options.UseTextOptions = True
        Me.spt_picfok.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_picfok.Caption = "PI/CF Ok"
        Me.spt_picfok.Enabled = False
        Me.spt_picfok.FieldName = "spt_picfok"
        Me.spt_picfok.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_picfok.Name = "spt_picfok"
        Me.spt_picfok.NTSRepositoryComboBox = Nothing
        Me.spt_picfok.NTSRepositoryItemCheck = Nothing
        Me.spt_picfok.NTSRepositoryItemMemo = Nothing
        Me.spt_picfok.NTSRepositoryItemText = Nothing
        Me.spt_picfok.OptionsColumn.AllowEdit = False
        Me.spt_picfok.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.spt_picfok.OptionsColumn.ReadOnly = True
        Me.spt_picfok.OptionsFilter.AllowFilter = False
        Me.spt_picfok.Visible = True
        Me.spt_picfok.VisibleIndex = 33
        '
        'xx_opattiveman
        '
        Me.xx_opattiveman.AppearanceCell.Options.UseBackColor = True
        Me.xx_opattiveman.AppearanceCell.Options.UseTextOptions = True
        Me.xx_opattiveman.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_opattiveman.Caption = "Op. attive man."
        Me.xx_opattiveman.Enabled = False
        Me.xx_opattiveman.FieldName = "xx_opattiveman"
        Me.xx_opattiveman.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_opattiveman.Name = "xx_opattiveman"
        Me.xx_opattiveman.NTSRepositoryComboBox = Nothing
        Me.xx_opattiveman.NTSRepositoryItemCheck = Nothing
        Me.xx_opattiveman.NTSRepositoryItemMemo = Nothing
        Me.xx_opattiveman.NTSRepositoryItemText = Nothing
        Me.xx_opattiveman.OptionsColumn.AllowEdit = False
        Me.xx_opattiveman.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_opattiveman.OptionsColumn.ReadOnly = True
        Me.xx_opattiveman.OptionsFilter.AllowFilter = False
        Me.xx_opattiveman.Visible = True
        Me.xx_opattiveman.VisibleIndex = 34
        '
        'xx_oppassiveman
        '
        Me.xx_oppassiveman.AppearanceCell.Options.UseBackColor = True
        Me.xx_oppassiveman.AppearanceCell.Options.UseTextOptions = True
        Me.xx_oppassiveman.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.xx_oppassiveman.Caption = "Op. passive man."
        Me.xx_oppassiveman.Enabled = False
        Me.xx_oppassiveman.FieldName = "xx_oppassiveman"
        Me.xx_oppassiveman.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.xx_oppassiveman.Name = "xx_oppassiveman"
        Me.xx_oppassiveman.NTSRepositoryComboBox = Nothing
        Me.xx_oppassiveman.NTSRepositoryItemCheck = Nothing
        Me.xx_oppassiveman.NTSRepositoryItemMemo = Nothing
        Me.xx_oppassiveman.NTSRepositoryItemText = Nothing
        Me.xx_oppassiveman.OptionsColumn.AllowEdit = False
        Me.xx_oppassiveman.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.False
        Me.xx_oppassiveman.OptionsColumn.ReadOnly = True
        Me.xx_oppassiveman.OptionsFilter.AllowFilter = False
        Me.xx_oppassiveman.Visible = True
        Me.xx_oppassiveman.VisibleIndex = 35
        '
        'pnTop
        '
        Me.pnTop.AllowDrop = True
        Me.pnTop.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTop.Appearance.Options.UseBackColor = True
        Me.pnTop.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.Simple
        Me.pnTop.Controls.Add(Me.lbTop)
        Me.pnTop.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnTop.Location = New System.Drawing.Point(213, 0)
        Me.pnTop.Name = "pnTop"
        Me.pnTop.NTSActiveTrasparency = True
        Me.pnTop.Size = New System.Drawing.Size(666, 20)
        Me.pnTop.TabIndex = 656
        Me.pnTop.Text = "NtsPanel1"
        '
        'lbTop
        '
        Me.lbTop.BackColor = System.Drawing.Color.Transparent
        Me.lbTop.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbTop.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lbTop.Location = New System.Drawing.Point(2, 2)
        Me.lbTop.Name = "lbTop"
        Me.lbTop.NTSDbField = ""
        Me.lbTop.Size = New System.Drawing.Size(662, 16)
        Me.lbTop.TabIndex = 49
        Me.lbTop.Text = "RIEPILOGO CLIENTI/FORNITORI"
        Me.lbTop.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lbTop.Tooltip = ""
        Me.lbTop.UseMnemonic = False
        '
        'pnQuadri
        '
        Me.pnQuadri.AllowDrop = True
        Me.pnQuadri.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnQuadri.Appearance.Options.UseBackColor = True
        Me.pnQuadri.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnQuadri.Controls.Add(Me.fmFrame1)
        Me.pnQuadri.Controls.Add(Me.fmTU)
        Me.pnQuadri.Controls.Add(Me.fmSE)
        Me.pnQuadri.Controls.Add(Me.fmFN)
        Me.pnQuadri.Controls.Add(Me.fmDF)
        Me.pnQuadri.Controls.Add(Me.fmNR)
        Me.pnQuadri.Controls.Add(Me.fmNE)
        Me.pnQuadri.Controls.Add(Me.fmFR)
        Me.pnQuadri.Controls.Add(Me.fmFE)
        Me.pnQuadri.Controls.Add(Me.fmBL)
        Me.pnQuadri.Controls.Add(Me.fmSA)
        Me.pnQuadri.Controls.Add(Me.fmFA)
        Me.pnQuadri.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnQuadri.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnQuadri.Location = New System.Drawing.Point(0, 0)
        Me.pnQuadri.Name = "pnQuadri"
        Me.pnQuadri.NTSActiveTrasparency = True
        Me.pnQuadri.Size = New System.Drawing.Size(213, 397)
        Me.pnQuadri.TabIndex = 49
        '
        'fmFrame1
        '
        Me.fmFrame1.AllowDrop = True
        Me.fmFrame1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.fmFrame1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmFrame1.Appearance.Options.UseBackColor = True
        Me.fmFrame1.Controls.Add(Me.Label8)
        Me.fmFrame1.Controls.Add(Me.Label7)
        Me.fmFrame1.Controls.Add(Me.Label6)
        Me.fmFrame1.Controls.Add(Me.Label5)
        Me.fmFrame1.Controls.Add(Me.Label4)
        Me.fmFrame1.Controls.Add(Me.Label3)
        Me.fmFrame1.Controls.Add(Me.Label2)
        Me.fmFrame1.Controls.Add(Me.Label1)
        Me.fmFrame1.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmFrame1.Location = New System.Drawing.Point(11, 321)
        Me.fmFrame1.Name = "fmFrame1"
        Me.fmFrame1.ShowCaption = False
        Me.fmFrame1.Size = New System.Drawing.Size(199, 68)
        Me.fmFrame1.TabIndex = 654
        Me.fmFrame1.Tag = "LEGENDA"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Location = New System.Drawing.Point(37, 50)
        Me.Label8.Name = "Label8"
        Me.Label8.NTSDbField = ""
        Me.Label8.Size = New System.Drawing.Size(97, 13)
        Me.Label8.TabIndex = 647
        Me.Label8.Text = "Operazioni passive"
        Me.Label8.Tooltip = ""
        Me.Label8.UseMnemonic = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Location = New System.Drawing.Point(37, 35)
        Me.Label7.Name = "Label7"
        Me.Label7.NTSDbField = ""
        Me.Label7.Size = New System.Drawing.Size(89, 13)
        Me.Label7.TabIndex = 646
        Me.Label7.Text = "Operazioni attive"
        Me.Label7.Tooltip = ""
        Me.Label7.UseMnemonic = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Crimson
        Me.Label6.Location = New System.Drawing.Point(15, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.NTSDbField = ""
        Me.Label6.Size = New System.Drawing.Size(16, 13)
        Me.Label6.TabIndex = 645
        Me.Label6.Text = "   "
        Me.Label6.Tooltip = ""
        Me.Label6.UseMnemonic = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label5.Location = New System.Drawing.Point(15, 35)
        Me.Label5.Name = "Label5"
        Me.Label5.NTSDbField = ""
        Me.Label5.Size = New System.Drawing.Size(16, 13)
        Me.Label5.TabIndex = 644
        Me.Label5.Text = "   "
        Me.Label5.Tooltip = ""
        Me.Label5.UseMnemonic = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(37, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.NTSDbField = ""
        Me.Label4.Size = New System.Drawing.Size(149, 13)
        Me.Label4.TabIndex = 643
        Me.Label4.Text = "P. Iva/C. Fiscale NON corretti"
        Me.Label4.Tooltip = ""
        Me.Label4.UseMnemonic = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(37, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.NTSDbField = ""
        Me.Label3.Size = New System.Drawing.Size(124, 13)
        Me.Label3.TabIndex = 642
        Me.Label3.Text = "P. Iva/C. Fiscale corretti"
        Me.Label3.Tooltip = ""
        Me.Label3.UseMnemonic = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.DarkOrange
        Me.Label2.Location = New System.Drawing.Point(15, 20)
        Me.Label2.Name = "Label2"
        Me.Label2.NTSDbField = ""
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 641
        Me.Label2.Text = "   "
        Me.Label2.Tooltip = ""
        Me.Label2.UseMnemonic = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.LightGreen
        Me.Label1.Location = New System.Drawing.Point(15, 5)
        Me.Label1.Name = "Label1"
        Me.Label1.NTSDbField = ""
        Me.Label1.Size = New System.Drawing.Size(16, 13)
        Me.Label1.TabIndex = 640
        Me.Label1.Text = "   "
        Me.Label1.Tooltip = ""
        Me.Label1.UseMnemonic = False
        '
        'fmTU
        '
        Me.fmTU.AllowDrop = True
        Me.fmTU.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmTU.Appearance.Options.UseBackColor = True
        Me.fmTU.Controls.Add(Me.lbTU)
        Me.fmTU.Controls.Add(Me.opTU)
        Me.fmTU.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmTU.Location = New System.Drawing.Point(11, 375)
        Me.fmTU.Name = "fmTU"
        Me.fmTU.ShowCaption = False
        Me.fmTU.Size = New System.Drawing.Size(198, 36)
        Me.fmTU.TabIndex = 656
        Me.fmTU.Tag = "TU"
        '
        'lbTU
        '
        Me.lbTU.AutoSize = True
        Me.lbTU.BackColor = System.Drawing.Color.Transparent
        Me.lbTU.Location = New System.Drawing.Point(28, 10)
        Me.lbTU.Name = "lbTU"
        Me.lbTU.NTSDbField = ""
        Me.lbTU.Size = New System.Drawing.Size(163, 13)
        Me.lbTU.TabIndex = 62
        Me.lbTU.Text = "TU - Operazioni legate al turismo"
        Me.lbTU.Tooltip = ""
        Me.lbTU.UseMnemonic = False
        '
        'opTU
        '
        Me.opTU.Cursor = System.Windows.Forms.Cursors.Hand
        Me.opTU.Location = New System.Drawing.Point(5, 8)
        Me.opTU.Name = "opTU"
        Me.opTU.NTSCheckValue = "S"
        Me.opTU.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opTU.Properties.Appearance.Options.UseBackColor = True
        Me.opTU.Properties.Caption = ""
        Me.opTU.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opTU.Size = New System.Drawing.Size(20, 19)
        Me.opTU.TabIndex = 49
        Me.opTU.Tag = "SE"
        '
        'fmSE
        '
        Me.fmSE.AllowDrop = True
        Me.fmSE.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmSE.Appearance.Options.UseBackColor = True
        Me.fmSE.Controls.Add(Me.lbSE)
        Me.fmSE.Controls.Add(Me.opSE)
        Me.fmSE.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmSE.Location = New System.Drawing.Point(12, 337)
        Me.fmSE.Name = "fmSE"
        Me.fmSE.ShowCaption = False
        Me.fmSE.Size = New System.Drawing.Size(198, 36)
        Me.fmSE.TabIndex = 655
        Me.fmSE.Tag = "SE"
        '
        'lbSE
        '
        Me.lbSE.BackColor = System.Drawing.Color.Transparent
        Me.lbSE.Location = New System.Drawing.Point(28, 4)
        Me.lbSE.Name = "lbSE"
        Me.lbSE.NTSDbField = ""
        Me.lbSE.Size = New System.Drawing.Size(165, 30)
        Me.lbSE.TabIndex = 61
        Me.lbSE.Text = "SE - Acquisti di servizi da non residenti"
        Me.lbSE.Tooltip = ""
        Me.lbSE.UseMnemonic = False
        '
        'opSE
        '
        Me.opSE.Cursor = System.Windows.Forms.Cursors.Default
        Me.opSE.Location = New System.Drawing.Point(5, 8)
        Me.opSE.Name = "opSE"
        Me.opSE.NTSCheckValue = "S"
        Me.opSE.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opSE.Properties.Appearance.Options.UseBackColor = True
        Me.opSE.Properties.Caption = ""
        Me.opSE.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opSE.Size = New System.Drawing.Size(20, 19)
        Me.opSE.TabIndex = 49
        Me.opSE.Tag = "SE"
        '
        'fmFN
        '
        Me.fmFN.AllowDrop = True
        Me.fmFN.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmFN.Appearance.Options.UseBackColor = True
        Me.fmFN.Controls.Add(Me.lbFN)
        Me.fmFN.Controls.Add(Me.opFN)
        Me.fmFN.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmFN.Location = New System.Drawing.Point(12, 299)
        Me.fmFN.Name = "fmFN"
        Me.fmFN.ShowCaption = False
        Me.fmFN.Size = New System.Drawing.Size(198, 36)
        Me.fmFN.TabIndex = 74
        Me.fmFN.Tag = "FN"
        '
        'lbFN
        '
        Me.lbFN.BackColor = System.Drawing.Color.Transparent
        Me.lbFN.Location = New System.Drawing.Point(28, 4)
        Me.lbFN.Name = "lbFN"
        Me.lbFN.NTSDbField = ""
        Me.lbFN.Size = New System.Drawing.Size(165, 30)
        Me.lbFN.TabIndex = 61
        Me.lbFN.Text = "FN - Operazioni con soggetti" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "non residenti"
        Me.lbFN.Tooltip = ""
        Me.lbFN.UseMnemonic = False
        '
        'opFN
        '
        Me.opFN.Cursor = System.Windows.Forms.Cursors.Default
        Me.opFN.Location = New System.Drawing.Point(5, 8)
        Me.opFN.Name = "opFN"
        Me.opFN.NTSCheckValue = "S"
        Me.opFN.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opFN.Properties.Appearance.Options.UseBackColor = True
        Me.opFN.Properties.Caption = ""
        Me.opFN.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opFN.Size = New System.Drawing.Size(20, 19)
        Me.opFN.TabIndex = 49
        Me.opFN.Tag = "FN"
        '
        'fmDF
        '
        Me.fmDF.AllowDrop = True
        Me.fmDF.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmDF.Appearance.Options.UseBackColor = True
        Me.fmDF.Controls.Add(Me.lbDF)
        Me.fmDF.Controls.Add(Me.opDF)
        Me.fmDF.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmDF.Location = New System.Drawing.Point(12, 261)
        Me.fmDF.Name = "fmDF"
        Me.fmDF.ShowCaption = False
        Me.fmDF.Size = New System.Drawing.Size(198, 36)
        Me.fmDF.TabIndex = 73
        Me.fmDF.Tag = "DF"
        '
        'lbDF
        '
        Me.lbDF.AutoSize = True
        Me.lbDF.BackColor = System.Drawing.Color.Transparent
        Me.lbDF.Location = New System.Drawing.Point(28, 10)
        Me.lbDF.Name = "lbDF"
        Me.lbDF.NTSDbField = ""
        Me.lbDF.Size = New System.Drawing.Size(149, 13)
        Me.lbDF.TabIndex = 61
        Me.lbDF.Text = "DF - Operazioni senza fattura"
        Me.lbDF.Tooltip = ""
        Me.lbDF.UseMnemonic = False
        '
        'opDF
        '
        Me.opDF.Cursor = System.Windows.Forms.Cursors.Default
        Me.opDF.Location = New System.Drawing.Point(5, 8)
        Me.opDF.Name = "opDF"
        Me.opDF.NTSCheckValue = "S"
        Me.opDF.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opDF.Properties.Appearance.Options.UseBackColor = True
        Me.opDF.Properties.Caption = ""
        Me.opDF.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opDF.Size = New System.Drawing.Size(20, 19)
        Me.opDF.TabIndex = 49
        Me.opDF.Tag = "DF"
        '
        'fmNR
        '
        Me.fmNR.AllowDrop = True
        Me.fmNR.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmNR.Appearance.Options.UseBackColor = True
        Me.fmNR.Controls.Add(Me.lbNR)
        Me.fmNR.Controls.Add(Me.opNR)
        Me.fmNR.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmNR.Location = New System.Drawing.Point(12, 223)
        Me.fmNR.Name = "fmNR"
        Me.fmNR.ShowCaption = False
        Me.fmNR.Size = New System.Drawing.Size(198, 36)
        Me.fmNR.TabIndex = 72
        Me.fmNR.Tag = "NR"
        '
        'lbNR
        '
        Me.lbNR.AutoSize = True
        Me.lbNR.BackColor = System.Drawing.Color.Transparent
        Me.lbNR.Location = New System.Drawing.Point(28, 10)
        Me.lbNR.Name = "lbNR"
        Me.lbNR.NTSDbField = ""
        Me.lbNR.Size = New System.Drawing.Size(159, 13)
        Me.lbNR.TabIndex = 61
        Me.lbNR.Text = "NR - Note di variazione ricevute"
        Me.lbNR.Tooltip = ""
        Me.lbNR.UseMnemonic = False
        '
        'opNR
        '
        Me.opNR.Cursor = System.Windows.Forms.Cursors.Default
        Me.opNR.Location = New System.Drawing.Point(5, 8)
        Me.opNR.Name = "opNR"
        Me.opNR.NTSCheckValue = "S"
        Me.opNR.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opNR.Properties.Appearance.Options.UseBackColor = True
        Me.opNR.Properties.Caption = ""
        Me.opNR.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opNR.Size = New System.Drawing.Size(20, 19)
        Me.opNR.TabIndex = 49
        Me.opNR.Tag = "NR"
        '
        'fmNE
        '
        Me.fmNE.AllowDrop = True
        Me.fmNE.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmNE.Appearance.Options.UseBackColor = True
        Me.fmNE.Controls.Add(Me.lbNE)
        Me.fmNE.Controls.Add(Me.opNE)
        Me.fmNE.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmNE.Location = New System.Drawing.Point(12, 185)
        Me.fmNE.Name = "fmNE"
        Me.fmNE.ShowCaption = False
        Me.fmNE.Size = New System.Drawing.Size(198, 36)
        Me.fmNE.TabIndex = 71
        Me.fmNE.Tag = "NE"
        '
        'lbNE
        '
        Me.lbNE.AutoSize = True
        Me.lbNE.BackColor = System.Drawing.Color.Transparent
        Me.lbNE.Location = New System.Drawing.Point(28, 10)
        Me.lbNE.Name = "lbNE"
        Me.lbNE.NTSDbField = ""
        Me.lbNE.Size = New System.Drawing.Size(155, 13)
        Me.lbNE.TabIndex = 61
        Me.lbNE.Text = "NE - Note di variazione emesse"
        Me.lbNE.Tooltip = ""
        Me.lbNE.UseMnemonic = False
        '
        'opNE
        '
        Me.opNE.Cursor = System.Windows.Forms.Cursors.Default
        Me.opNE.Location = New System.Drawing.Point(5, 8)
        Me.opNE.Name = "opNE"
        Me.opNE.NTSCheckValue = "S"
        Me.opNE.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opNE.Properties.Appearance.Options.UseBackColor = True
        Me.opNE.Properties.Caption = ""
        Me.opNE.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opNE.Size = New System.Drawing.Size(20, 19)
        Me.opNE.TabIndex = 49
        Me.opNE.Tag = "NE"
        '
        'fmFR
        '
        Me.fmFR.AllowDrop = True
        Me.fmFR.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmFR.Appearance.Options.UseBackColor = True
        Me.fmFR.Controls.Add(Me.lbFR)
        Me.fmFR.Controls.Add(Me.opFR)
        Me.fmFR.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmFR.Location = New System.Drawing.Point(12, 148)
        Me.fmFR.Name = "fmFR"
        Me.fmFR.ShowCaption = False
        Me.fmFR.Size = New System.Drawing.Size(198, 36)
        Me.fmFR.TabIndex = 70
        Me.fmFR.Tag = "FR"
        '
        'lbFR
        '
        Me.lbFR.AutoSize = True
        Me.lbFR.BackColor = System.Drawing.Color.Transparent
        Me.lbFR.Location = New System.Drawing.Point(28, 10)
        Me.lbFR.Name = "lbFR"
        Me.lbFR.NTSDbField = ""
        Me.lbFR.Size = New System.Drawing.Size(108, 13)
        Me.lbFR.TabIndex = 61
        Me.lbFR.Text = "FR - Fatture ricevute" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbFR.Tooltip = ""
        Me.lbFR.UseMnemonic = False
        '
        'opFR
        '
        Me.opFR.Cursor = System.Windows.Forms.Cursors.Default
        Me.opFR.Location = New System.Drawing.Point(5, 8)
        Me.opFR.Name = "opFR"
        Me.opFR.NTSCheckValue = "S"
        Me.opFR.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opFR.Properties.Appearance.Options.UseBackColor = True
        Me.opFR.Properties.Caption = ""
        Me.opFR.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opFR.Size = New System.Drawing.Size(20, 19)
        Me.opFR.TabIndex = 49
        Me.opFR.Tag = "FR"
        '
        'fmFE
        '
        Me.fmFE.AllowDrop = True
        Me.fmFE.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmFE.Appearance.Options.UseBackColor = True
        Me.fmFE.Controls.Add(Me.lbFE)
        Me.fmFE.Controls.Add(Me.opFE)
        Me.fmFE.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmFE.Location = New System.Drawing.Point(12, 111)
        Me.fmFE.Name = "fmFE"
        Me.fmFE.ShowCaption = False
        Me.fmFE.Size = New System.Drawing.Size(198, 36)
        Me.fmFE.TabIndex = 69
        Me.fmFE.Tag = "FE"
        '
        'lbFE
        '
        Me.lbFE.AutoSize = True
        Me.lbFE.BackColor = System.Drawing.Color.Transparent
        Me.lbFE.Location = New System.Drawing.Point(28, 10)
        Me.lbFE.Name = "lbFE"
        Me.lbFE.NTSDbField = ""
        Me.lbFE.Size = New System.Drawing.Size(104, 13)
        Me.lbFE.TabIndex = 61
        Me.lbFE.Text = "FE - Fatture emesse" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.lbFE.Tooltip = ""
        Me.lbFE.UseMnemonic = False
        '
        'opFE
        '
        Me.opFE.Cursor = System.Windows.Forms.Cursors.Default
        Me.opFE.Location = New System.Drawing.Point(5, 8)
        Me.opFE.Name = "opFE"
        Me.opFE.NTSCheckValue = "S"
        Me.opFE.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opFE.Properties.Appearance.Options.UseBackColor = True
        Me.opFE.Properties.Caption = ""
        Me.opFE.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opFE.Size = New System.Drawing.Size(20, 19)
        Me.opFE.TabIndex = 49
        Me.opFE.Tag = "FE"
        '
        'fmBL
        '
        Me.fmBL.AllowDrop = True
        Me.fmBL.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmBL.Appearance.Options.UseBackColor = True
        Me.fmBL.Controls.Add(Me.lbBl)
        Me.fmBL.Controls.Add(Me.opBL)
        Me.fmBL.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmBL.Location = New System.Drawing.Point(12, 74)
        Me.fmBL.Name = "fmBL"
        Me.fmBL.ShowCaption = False
        Me.fmBL.Size = New System.Drawing.Size(198, 36)
        Me.fmBL.TabIndex = 68
        Me.fmBL.Tag = "BL"
        '
        'lbBl
        '
        Me.lbBl.BackColor = System.Drawing.Color.Transparent
        Me.lbBl.Location = New System.Drawing.Point(28, 4)
        Me.lbBl.Name = "lbBl"
        Me.lbBl.NTSDbField = ""
        Me.lbBl.Size = New System.Drawing.Size(165, 30)
        Me.lbBl.TabIndex = 61
        Me.lbBl.Text = "BL - Con paesi BL/con sogg. nn resid./Acq.serv. da nn resid."
        Me.lbBl.Tooltip = ""
        Me.lbBl.UseMnemonic = False
        '
        'opBL
        '
        Me.opBL.Cursor = System.Windows.Forms.Cursors.Hand
        Me.opBL.Location = New System.Drawing.Point(5, 8)
        Me.opBL.Name = "opBL"
        Me.opBL.NTSCheckValue = "S"
        Me.opBL.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opBL.Properties.Appearance.Options.UseBackColor = True
        Me.opBL.Properties.Caption = ""
        Me.opBL.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opBL.Size = New System.Drawing.Size(20, 19)
        Me.opBL.TabIndex = 49
        Me.opBL.Tag = "BL"
        '
        'fmSA
        '
        Me.fmSA.AllowDrop = True
        Me.fmSA.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmSA.Appearance.Options.UseBackColor = True
        Me.fmSA.Controls.Add(Me.lbSA)
        Me.fmSA.Controls.Add(Me.opSA)
        Me.fmSA.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmSA.Location = New System.Drawing.Point(12, 37)
        Me.fmSA.Name = "fmSA"
        Me.fmSA.ShowCaption = False
        Me.fmSA.Size = New System.Drawing.Size(198, 36)
        Me.fmSA.TabIndex = 67
        Me.fmSA.Tag = "SA"
        '
        'lbSA
        '
        Me.lbSA.BackColor = System.Drawing.Color.Transparent
        Me.lbSA.Location = New System.Drawing.Point(28, 4)
        Me.lbSA.Name = "lbSA"
        Me.lbSA.NTSDbField = ""
        Me.lbSA.Size = New System.Drawing.Size(165, 30)
        Me.lbSA.TabIndex = 61
        Me.lbSA.Text = "SA - Op. senza fattura esposte in forma aggregata"
        Me.lbSA.Tooltip = ""
        Me.lbSA.UseMnemonic = False
        '
        'opSA
        '
        Me.opSA.Cursor = System.Windows.Forms.Cursors.Default
        Me.opSA.Location = New System.Drawing.Point(5, 8)
        Me.opSA.Name = "opSA"
        Me.opSA.NTSCheckValue = "S"
        Me.opSA.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opSA.Properties.Appearance.Options.UseBackColor = True
        Me.opSA.Properties.Caption = ""
        Me.opSA.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opSA.Size = New System.Drawing.Size(20, 19)
        Me.opSA.TabIndex = 49
        Me.opSA.Tag = "SA"
        '
        'fmFA
        '
        Me.fmFA.AllowDrop = True
        Me.fmFA.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmFA.Appearance.Options.UseBackColor = True
        Me.fmFA.Controls.Add(Me.lbFa)
        Me.fmFA.Controls.Add(Me.opFA)
        Me.fmFA.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmFA.Location = New System.Drawing.Point(12, 0)
        Me.fmFA.Name = "fmFA"
        Me.fmFA.ShowCaption = False
        Me.fmFA.Size = New System.Drawing.Size(198, 36)
        Me.fmFA.TabIndex = 66
        Me.fmFA.Tag = "FA"
        '
        'lbFa
        '
        Me.lbFa.BackColor = System.Drawing.Color.Transparent
        Me.lbFa.Location = New System.Drawing.Point(28, 4)
        Me.lbFa.Name = "lbFa"
        Me.lbFa.NTSDbField = ""
        Me.lbFa.Size = New System.Drawing.Size(165, 30)
        Me.lbFa.TabIndex = 61
        Me.lbFa.Text = "FA - Op. documentate da fattura esposte in forma aggregata"
        Me.lbFa.Tooltip = ""
        Me.lbFa.UseMnemonic = False
        '
        'opFA
        '
        Me.opFA.Cursor = System.Windows.Forms.Cursors.Hand
        Me.opFA.Location = New System.Drawing.Point(5, 8)
        Me.opFA.Name = "opFA"
        Me.opFA.NTSCheckValue = "S"
        Me.opFA.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.opFA.Properties.Appearance.Options.UseBackColor = True
        Me.opFA.Properties.Caption = ""
        Me.opFA.Properties.CheckStyle = CType(-1, DevExpress.XtraEditors.Controls.CheckStyles)
        Me.opFA.Size = New System.Drawing.Size(20, 19)
        Me.opFA.TabIndex = 49
        Me.opFA.Tag = "FA"
        '
        'pnTestata
        '
        Me.pnTestata.AllowDrop = True
        Me.pnTestata.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnTestata.Appearance.Options.UseBackColor = True
        Me.pnTestata.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnTestata.Controls.Add(Me.edDescr)
    End Sub

End Class

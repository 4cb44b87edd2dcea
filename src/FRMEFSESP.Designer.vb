Partial Class FRMEFSESP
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
    Public WithEvents pnControlli As SytaVan.NTSPanel
    Public WithEvents pnGriglia As SytaVan.NTSPanel
    Public WithEvents pnPulsanti As SytaVan.NTSPanel
    Public WithEvents cmdAnnulla As SytaVan.NTSButton
    Public WithEvents cmdSeleziona As SytaVan.NTSButton
    Public WithEvents lbAnno As SytaVan.NTSLabel
    Public WithEvents edAnno As SytaVan.NTSTextBoxNum
    Public WithEvents fmAnnoMese As SytaVan.NTSGroupBox
    Public WithEvents lbMese As SytaVan.NTSLabel
    Public WithEvents ckSelPeriodo As SytaVan.NTSCheckBox
    Public WithEvents cbMese As SytaVan.NTSComboBox
    Public WithEvents ckQuadri As SytaVan.NTSGroupBox
    Public WithEvents pnCheck1 As SytaVan.NTSPanel
    Public WithEvents pnCheck2 As SytaVan.NTSPanel
    Public WithEvents grSesp As SytaVan.NTSGrid
    Public WithEvents grvSesp As SytaVan.NTSGridView
    Public WithEvents spt_idelab As SytaVan.NTSGridColumn
    Public WithEvents spt_descriz As SytaVan.NTSGridColumn
    Public WithEvents spt_dataelab As SytaVan.NTSGridColumn
    Public WithEvents spt_anno As SytaVan.NTSGridColumn
    Public WithEvents spt_mese As SytaVan.NTSGridColumn
    Public WithEvents spt_tipocom As SytaVan.NTSGridColumn
    Public WithEvents spt_quadrofa As SytaVan.NTSGridColumn
    Public WithEvents spt_quadrosa As SytaVan.NTSGridColumn
    Public WithEvents spt_quadrobl As SytaVan.NTSGridColumn
    Public WithEvents spt_quadrofe As SytaVan.NTSGridColumn
    Public WithEvents spt_quadrofr As SytaVan.NTSGridColumn
    Public WithEvents spt_quadrone As SytaVan.NTSGridColumn
    Public WithEvents spt_quadronr As SytaVan.NTSGridColumn
    Public WithEvents spt_quadrodf As SytaVan.NTSGridColumn
    Public WithEvents spt_quadrofn As SytaVan.NTSGridColumn
    Public WithEvents GridColumn115 As SytaVan.NTSGridColumn
    Public WithEvents cmdRicerca As SytaVan.NTSButton
    Public WithEvents ckQuadroFA As SytaVan.NTSCheckBox
    Public WithEvents ckQuadroSA As SytaVan.NTSCheckBox
    Public WithEvents ckQuadroBL As SytaVan.NTSCheckBox
    Public WithEvents ckQuadroFR As SytaVan.NTSCheckBox
    Public WithEvents ckQuadroFE As SytaVan.NTSCheckBox
    Public WithEvents lbFR As SytaVan.NTSLabel
    Public WithEvents lbFE As SytaVan.NTSLabel
    Public WithEvents lbBL As SytaVan.NTSLabel
    Public WithEvents lbSA As SytaVan.NTSLabel
    Public WithEvents lbFA As SytaVan.NTSLabel
    Public WithEvents lbSE As SytaVan.NTSLabel
    Public WithEvents lbFN As SytaVan.NTSLabel
    Public WithEvents lbDF As SytaVan.NTSLabel
    Public WithEvents lbNR As SytaVan.NTSLabel
    Public WithEvents lbNE As SytaVan.NTSLabel
    Public WithEvents ckQuadroNE As SytaVan.NTSCheckBox
    Public WithEvents ckQuadroSE As SytaVan.NTSCheckBox
    Public WithEvents ckQuadroFN As SytaVan.NTSCheckBox
    Public WithEvents ckQuadroNR As SytaVan.NTSCheckBox
    Public WithEvents ckQuadroDF As SytaVan.NTSCheckBox
    Public WithEvents spt_quadrose As SytaVan.NTSGridColumn
    Public WithEvents lbAnnobis As SytaVan.NTSLabel
    Public WithEvents spt_quadrotu As SytaVan.NTSGridColumn
    Public WithEvents ckQuadroTU As SytaVan.NTSCheckBox
    Public WithEvents lbTU As SytaVan.NTSLabel

    Private Sub InitializeComponent()
        Me.pnControlli = New SytaVan.NTSPanel
        Me.ckQuadri = New SytaVan.NTSGroupBox
        Me.pnCheck2 = New SytaVan.NTSPanel
        Me.ckQuadroNE = New SytaVan.NTSCheckBox
        Me.ckQuadroSE = New SytaVan.NTSCheckBox
        Me.ckQuadroFN = New SytaVan.NTSCheckBox
        Me.ckQuadroNR = New SytaVan.NTSCheckBox
        Me.ckQuadroDF = New SytaVan.NTSCheckBox
        Me.lbSE = New SytaVan.NTSLabel
        Me.lbFN = New SytaVan.NTSLabel
        Me.lbDF = New SytaVan.NTSLabel
        Me.lbNR = New SytaVan.NTSLabel
        Me.lbNE = New SytaVan.NTSLabel
        Me.pnCheck1 = New SytaVan.NTSPanel
        Me.ckQuadroFA = New SytaVan.NTSCheckBox
        Me.ckQuadroSA = New SytaVan.NTSCheckBox
        Me.ckQuadroBL = New SytaVan.NTSCheckBox
        Me.ckQuadroFR = New SytaVan.NTSCheckBox
        Me.ckQuadroFE = New SytaVan.NTSCheckBox
        Me.lbFR = New SytaVan.NTSLabel
        Me.lbFE = New SytaVan.NTSLabel
        Me.lbBL = New SytaVan.NTSLabel
        Me.lbSA = New SytaVan.NTSLabel
        Me.lbFA = New SytaVan.NTSLabel
        Me.fmAnnoMese = New SytaVan.NTSGroupBox
        Me.lbAnnobis = New SytaVan.NTSLabel
        Me.cbMese = New SytaVan.NTSComboBox
        Me.lbMese = New SytaVan.NTSLabel
        Me.edAnno = New SytaVan.NTSTextBoxNum
        Me.lbAnno = New SytaVan.NTSLabel
        Me.ckSelPeriodo = New SytaVan.NTSCheckBox
        Me.pnPulsanti = New SytaVan.NTSPanel
        Me.cmdRicerca = New SytaVan.NTSButton
        Me.cmdAnnulla = New SytaVan.NTSButton
        Me.cmdSeleziona = New SytaVan.NTSButton
        Me.pnGriglia = New SytaVan.NTSPanel
        Me.grSesp = New SytaVan.NTSGrid
        Me.grvSesp = New SytaVan.NTSGridView
        Me.spt_quadrotu = New SytaVan.NTSGridColumn
        Me.spt_idelab = New SytaVan.NTSGridColumn
        Me.spt_descriz = New SytaVan.NTSGridColumn
        Me.spt_dataelab = New SytaVan.NTSGridColumn
        Me.spt_anno = New SytaVan.NTSGridColumn
        Me.spt_mese = New SytaVan.NTSGridColumn
        Me.spt_tipocom = New SytaVan.NTSGridColumn
        Me.spt_quadrofa = New SytaVan.NTSGridColumn
        Me.spt_quadrosa = New SytaVan.NTSGridColumn
        Me.spt_quadrobl = New SytaVan.NTSGridColumn
        Me.spt_quadrofe = New SytaVan.NTSGridColumn
        Me.spt_quadrofr = New SytaVan.NTSGridColumn
        Me.spt_quadrone = New SytaVan.NTSGridColumn
        Me.spt_quadronr = New SytaVan.NTSGridColumn
        Me.spt_quadrodf = New SytaVan.NTSGridColumn
        Me.spt_quadrofn = New SytaVan.NTSGridColumn
        Me.spt_quadrose = New SytaVan.NTSGridColumn
        Me.ckQuadroTU = New SytaVan.NTSCheckBox
        Me.lbTU = New SytaVan.NTSLabel
        CType(Me.pnControlli, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnControlli.SuspendLayout()
        CType(Me.ckQuadri, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ckQuadri.SuspendLayout()
        CType(Me.pnCheck2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCheck2.SuspendLayout()
        CType(Me.ckQuadroNE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckQuadroSE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckQuadroFN.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckQuadroNR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckQuadroDF.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnCheck1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCheck1.SuspendLayout()
        CType(Me.ckQuadroFA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckQuadroSA.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckQuadroBL.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckQuadroFR.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckQuadroFE.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.fmAnnoMese, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fmAnnoMese.SuspendLayout()
        CType(Me.cbMese.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.edAnno.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckSelPeriodo.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnPulsanti, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnPulsanti.SuspendLayout()
        CType(Me.pnGriglia, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnGriglia.SuspendLayout()
        CType(Me.grSesp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.grvSesp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ckQuadroTU.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.pnControlli.Controls.Add(Me.ckQuadri)
        Me.pnControlli.Controls.Add(Me.fmAnnoMese)
        Me.pnControlli.Controls.Add(Me.pnPulsanti)
        Me.pnControlli.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnControlli.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnControlli.Location = New System.Drawing.Point(0, 0)
        Me.pnControlli.Margin = New System.Windows.Forms.Padding(0)
        Me.pnControlli.Name = "pnControlli"
        Me.pnControlli.NTSActiveTrasparency = True
        Me.pnControlli.Size = New System.Drawing.Size(862, 220)
        Me.pnControlli.TabIndex = 4
        '
        'ckQuadri
        '
        Me.ckQuadri.AllowDrop = True
        Me.ckQuadri.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckQuadri.Appearance.Options.UseBackColor = True
        Me.ckQuadri.Controls.Add(Me.pnCheck2)
        Me.ckQuadri.Controls.Add(Me.pnCheck1)
        Me.ckQuadri.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckQuadri.Location = New System.Drawing.Point(6, 84)
        Me.ckQuadri.Name = "ckQuadri"
        Me.ckQuadri.ShowCaption = False
        Me.ckQuadri.Size = New System.Drawing.Size(851, 131)
        Me.ckQuadri.TabIndex = 16
        '
        'pnCheck2
        '
        Me.pnCheck2.AllowDrop = True
        Me.pnCheck2.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnCheck2.Appearance.Options.UseBackColor = True
        Me.pnCheck2.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnCheck2.Controls.Add(Me.ckQuadroTU)
        Me.pnCheck2.Controls.Add(Me.lbTU)
        Me.pnCheck2.Controls.Add(Me.ckQuadroNE)
        Me.pnCheck2.Controls.Add(Me.ckQuadroSE)
        Me.pnCheck2.Controls.Add(Me.ckQuadroFN)
        Me.pnCheck2.Controls.Add(Me.ckQuadroNR)
        Me.pnCheck2.Controls.Add(Me.ckQuadroDF)
        Me.pnCheck2.Controls.Add(Me.lbSE)
        Me.pnCheck2.Controls.Add(Me.lbFN)
        Me.pnCheck2.Controls.Add(Me.lbDF)
        Me.pnCheck2.Controls.Add(Me.lbNR)
        Me.pnCheck2.Controls.Add(Me.lbNE)
        Me.pnCheck2.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnCheck2.Location = New System.Drawing.Point(478, 2)
        Me.pnCheck2.Margin = New System.Windows.Forms.Padding(0)
        Me.pnCheck2.Name = "pnCheck2"
        Me.pnCheck2.NTSActiveTrasparency = True
        Me.pnCheck2.Size = New System.Drawing.Size(370, 126)
        Me.pnCheck2.TabIndex = 16
        '
        'ckQuadroNE
        '
        Me.ckQuadroNE.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckQuadroNE.EditValue = True
        Me.ckQuadroNE.Location = New System.Drawing.Point(26, 3)
        Me.ckQuadroNE.Name = "ckQuadroNE"
        Me.ckQuadroNE.NTSCheckValue = "S"
        Me.ckQuadroNE.NTSUnCheckValue = "N"
        Me.ckQuadroNE.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckQuadroNE.Properties.Appearance.Options.UseBackColor = True
        Me.ckQuadroNE.Properties.Caption = "Note di variazione emesse"
        Me.ckQuadroNE.Size = New System.Drawing.Size(154, 19)
        Me.ckQuadroNE.TabIndex = 680
        '
        'ckQuadroSE
        '
        Me.ckQuadroSE.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckQuadroSE.EditValue = True
        Me.ckQuadroSE.Location = New System.Drawing.Point(26, 83)
        Me.ckQuadroSE.Name = "ckQuadroSE"
        Me.ckQuadroSE.NTSCheckValue = "S"
        Me.ckQuadroSE.NTSUnCheckValue = "N"
        Me.ckQuadroSE.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckQuadroSE.Properties.Appearance.Options.UseBackColor = True
        Me.ckQuadroSE.Properties.Caption = "Acquisti di servizi da non resid./Acquisti da operat. di San Marino"
        Me.ckQuadroSE.Size = New System.Drawing.Size(341, 19)
        Me.ckQuadroSE.TabIndex = 684
        '
        'ckQuadroFN
        '
        Me.ckQuadroFN.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckQuadroFN.EditValue = True
        Me.ckQuadroFN.Location = New System.Drawing.Point(26, 63)
        Me.ckQuadroFN.Name = "ckQuadroFN"
        Me.ckQuadroFN.NTSCheckValue = "S"
        Me.ckQuadroFN.NTSUnCheckValue = "N"
        Me.ckQuadroFN.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckQuadroFN.Properties.Appearance.Options.UseBackColor = True
        Me.ckQuadroFN.Properties.Caption = "Operazioni con soggetti non residenti"
        Me.ckQuadroFN.Size = New System.Drawing.Size(208, 19)
        Me.ckQuadroFN.TabIndex = 683
        '
        'ckQuadroNR
        '
        Me.ckQuadroNR.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckQuadroNR.EditValue = True
        Me.ckQuadroNR.Location = New System.Drawing.Point(26, 23)
        Me.ckQuadroNR.Name = "ckQuadroNR"
        Me.ckQuadroNR.NTSCheckValue = "S"
        Me.ckQuadroNR.NTSUnCheckValue = "N"
        Me.ckQuadroNR.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckQuadroNR.Properties.Appearance.Options.UseBackColor = True
        Me.ckQuadroNR.Properties.Caption = "Note di variazione ricevute"
        Me.ckQuadroNR.Size = New System.Drawing.Size(154, 19)
        Me.ckQuadroNR.TabIndex = 681
        '
        'ckQuadroDF
        '
        Me.ckQuadroDF.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckQuadroDF.EditValue = True
        Me.ckQuadroDF.Location = New System.Drawing.Point(26, 43)
        Me.ckQuadroDF.Name = "ckQuadroDF"
        Me.ckQuadroDF.NTSCheckValue = "S"
        Me.ckQuadroDF.NTSUnCheckValue = "N"
        Me.ckQuadroDF.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckQuadroDF.Properties.Appearance.Options.UseBackColor = True
        Me.ckQuadroDF.Properties.Caption = "Operazioni senza fattura"
        Me.ckQuadroDF.Size = New System.Drawing.Size(154, 19)
        Me.ckQuadroDF.TabIndex = 682
        '
        'lbSE
        '
        Me.lbSE.AutoSize = True
        Me.lbSE.BackColor = System.Drawing.Color.Transparent
        Me.lbSE.Location = New System.Drawing.Point(1, 85)
        Me.lbSE.Name = "lbSE"
        Me.lbSE.NTSDbField = ""
        Me.lbSE.Size = New System.Drawing.Size(27, 13)
        Me.lbSE.TabIndex = 679
        Me.lbSE.Text = "(SE)"
        Me.lbSE.Tooltip = ""
        Me.lbSE.UseMnemonic = False
        '
        'lbFN
        '
        Me.lbFN.AutoSize = True
        Me.lbFN.BackColor = System.Drawing.Color.Transparent
        Me.lbFN.Location = New System.Drawing.Point(1, 65)
        Me.lbFN.Name = "lbFN"
        Me.lbFN.NTSDbField = ""
        Me.lbFN.Size = New System.Drawing.Size(28, 13)
        Me.lbFN.TabIndex = 676
        Me.lbFN.Text = "(FN)"
        Me.lbFN.Tooltip = ""
        Me.lbFN.UseMnemonic = False
        '
        'lbDF
        '
        Me.lbDF.AutoSize = True
        Me.lbDF.BackColor = System.Drawing.Color.Transparent
        Me.lbDF.Location = New System.Drawing.Point(1, 45)
        Me.lbDF.Name = "lbDF"
        Me.lbDF.NTSDbField = ""
        Me.lbDF.Size = New System.Drawing.Size(28, 13)
        Me.lbDF.TabIndex = 678
        Me.lbDF.Text = "(DF)"
        Me.lbDF.Tooltip = ""
        Me.lbDF.UseMnemonic = False
        '
        'lbNR
        '
        Me.lbNR.AutoSize = True
        Me.lbNR.BackColor = System.Drawing.Color.Transparent
        Me.lbNR.Location = New System.Drawing.Point(1, 25)
        Me.lbNR.Name = "lbNR"
        Me.lbNR.NTSDbField = ""
        Me.lbNR.Size = New System.Drawing.Size(29, 13)
        Me.lbNR.TabIndex = 677
        Me.lbNR.Text = "(NR)"
        Me.lbNR.Tooltip = ""
        Me.lbNR.UseMnemonic = False
        '
        'lbNE
        '
        Me.lbNE.AutoSize = True
        Me.lbNE.BackColor = System.Drawing.Color.Transparent
        Me.lbNE.Location = New System.Drawing.Point(1, 5)
        Me.lbNE.Name = "lbNE"
        Me.lbNE.NTSDbField = ""
        Me.lbNE.Size = New System.Drawing.Size(28, 13)
        Me.lbNE.TabIndex = 675
        Me.lbNE.Text = "(NE)"
        Me.lbNE.Tooltip = ""
        Me.lbNE.UseMnemonic = False
        '
        'pnCheck1
        '
        Me.pnCheck1.AllowDrop = True
        Me.pnCheck1.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnCheck1.Appearance.Options.UseBackColor = True
        Me.pnCheck1.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnCheck1.Controls.Add(Me.ckQuadroFA)
        Me.pnCheck1.Controls.Add(Me.ckQuadroSA)
        Me.pnCheck1.Controls.Add(Me.ckQuadroBL)
        Me.pnCheck1.Controls.Add(Me.ckQuadroFR)
        Me.pnCheck1.Controls.Add(Me.ckQuadroFE)
        Me.pnCheck1.Controls.Add(Me.lbFR)
        Me.pnCheck1.Controls.Add(Me.lbFE)
        Me.pnCheck1.Controls.Add(Me.lbBL)
        Me.pnCheck1.Controls.Add(Me.lbSA)
        Me.pnCheck1.Controls.Add(Me.lbFA)
        Me.pnCheck1.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnCheck1.Location = New System.Drawing.Point(2, 2)
        Me.pnCheck1.Margin = New System.Windows.Forms.Padding(0)
        Me.pnCheck1.Name = "pnCheck1"
        Me.pnCheck1.NTSActiveTrasparency = True
        Me.pnCheck1.Size = New System.Drawing.Size(476, 126)
        Me.pnCheck1.TabIndex = 16
        '
        'ckQuadroFA
        '
        Me.ckQuadroFA.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckQuadroFA.EditValue = True
        Me.ckQuadroFA.Location = New System.Drawing.Point(28, 3)
        Me.ckQuadroFA.Name = "ckQuadroFA"
        Me.ckQuadroFA.NTSCheckValue = "S"
        Me.ckQuadroFA.NTSUnCheckValue = "N"
        Me.ckQuadroFA.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckQuadroFA.Properties.Appearance.Options.UseBackColor = True
        Me.ckQuadroFA.Properties.Caption = "Operaz. documentate da fattura esposte in forma aggregata"
        Me.ckQuadroFA.Size = New System.Drawing.Size(327, 19)
        Me.ckQuadroFA.TabIndex = 673
        '
        'ckQuadroSA
        '
        Me.ckQuadroSA.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckQuadroSA.EditValue = True
        Me.ckQuadroSA.Location = New System.Drawing.Point(27, 23)
        Me.ckQuadroSA.Name = "ckQuadroSA"
        Me.ckQuadroSA.NTSCheckValue = "S"
        Me.ckQuadroSA.NTSUnCheckValue = "N"
        Me.ckQuadroSA.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckQuadroSA.Properties.Appearance.Options.UseBackColor = True
        Me.ckQuadroSA.Properties.Caption = "Operaz. senza fattura esposte in forma aggregata"
        Me.ckQuadroSA.Size = New System.Drawing.Size(277, 19)
        Me.ckQuadroSA.TabIndex = 674
        '
        'ckQuadroBL
        '
        Me.ckQuadroBL.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckQuadroBL.EditValue = True
        Me.ckQuadroBL.Location = New System.Drawing.Point(27, 43)
        Me.ckQuadroBL.Name = "ckQuadroBL"
        Me.ckQuadroBL.NTSCheckValue = "S"
        Me.ckQuadroBL.NTSUnCheckValue = "N"
        Me.ckQuadroBL.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckQuadroBL.Properties.Appearance.Options.UseBackColor = True
        Me.ckQuadroBL.Properties.Caption = "Operaz. con paesi Black-List/con soggetti non residenti/Acquisti servizi da non r" & _
            "esidenti"
        Me.ckQuadroBL.Size = New System.Drawing.Size(447, 19)
        Me.ckQuadroBL.TabIndex = 675
        '
        'ckQuadroFR
        '
        Me.ckQuadroFR.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckQuadroFR.EditValue = True
        Me.ckQuadroFR.Location = New System.Drawing.Point(27, 83)
        Me.ckQuadroFR.Name = "ckQuadroFR"
        Me.ckQuadroFR.NTSCheckValue = "S"
        Me.ckQuadroFR.NTSUnCheckValue = "N"
        Me.ckQuadroFR.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckQuadroFR.Properties.Appearance.Options.UseBackColor = True
        Me.ckQuadroFR.Properties.Caption = "Fatture ricevute"
        Me.ckQuadroFR.Size = New System.Drawing.Size(218, 19)
        Me.ckQuadroFR.TabIndex = 677
        '
        'ckQuadroFE
        '
        Me.ckQuadroFE.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckQuadroFE.EditValue = True
        Me.ckQuadroFE.Location = New System.Drawing.Point(27, 63)
        Me.ckQuadroFE.Name = "ckQuadroFE"
        Me.ckQuadroFE.NTSCheckValue = "S"
        Me.ckQuadroFE.NTSUnCheckValue = "N"
        Me.ckQuadroFE.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckQuadroFE.Properties.Appearance.Options.UseBackColor = True
        Me.ckQuadroFE.Properties.Caption = "Fatture emesse"
        Me.ckQuadroFE.Size = New System.Drawing.Size(218, 19)
        Me.ckQuadroFE.TabIndex = 676
        '
        'lbFR
        '
        Me.lbFR.AutoSize = True
        Me.lbFR.BackColor = System.Drawing.Color.Transparent
        Me.lbFR.Location = New System.Drawing.Point(1, 85)
        Me.lbFR.Name = "lbFR"
        Me.lbFR.NTSDbField = ""
        Me.lbFR.Size = New System.Drawing.Size(28, 13)
        Me.lbFR.TabIndex = 672
        Me.lbFR.Text = "(FR)"
        Me.lbFR.Tooltip = ""
        Me.lbFR.UseMnemonic = False
        '
        'lbFE
        '
        Me.lbFE.AutoSize = True
        Me.lbFE.BackColor = System.Drawing.Color.Transparent
        Me.lbFE.Location = New System.Drawing.Point(1, 65)
        Me.lbFE.Name = "lbFE"
        Me.lbFE.NTSDbField = ""
        Me.lbFE.Size = New System.Drawing.Size(27, 13)
        Me.lbFE.TabIndex = 27
        Me.lbFE.Text = "(FE)"
        Me.lbFE.Tooltip = ""
        Me.lbFE.UseMnemonic = False
        '
        'lbBL
        '
        Me.lbBL.AutoSize = True
        Me.lbBL.BackColor = System.Drawing.Color.Transparent
        Me.lbBL.Location = New System.Drawing.Point(1, 45)
        Me.lbBL.Name = "lbBL"
        Me.lbBL.NTSDbField = ""
        Me.lbBL.Size = New System.Drawing.Size(26, 13)
        Me.lbBL.TabIndex = 671
        Me.lbBL.Text = "(BL)"
        Me.lbBL.Tooltip = ""
        Me.lbBL.UseMnemonic = False
        '
        'lbSA
        '
        Me.lbSA.AutoSize = True
        Me.lbSA.BackColor = System.Drawing.Color.Transparent
        Me.lbSA.Location = New System.Drawing.Point(1, 25)
        Me.lbSA.Name = "lbSA"
        Me.lbSA.NTSDbField = ""
        Me.lbSA.Size = New System.Drawing.Size(28, 13)
        Me.lbSA.TabIndex = 670
        Me.lbSA.Text = "(SA)"
        Me.lbSA.Tooltip = ""
        Me.lbSA.UseMnemonic = False
        '
        'lbFA
        '
        Me.lbFA.AutoSize = True
        Me.lbFA.BackColor = System.Drawing.Color.Transparent
        Me.lbFA.Location = New System.Drawing.Point(1, 5)
        Me.lbFA.Name = "lbFA"
        Me.lbFA.NTSDbField = ""
        Me.lbFA.Size = New System.Drawing.Size(28, 13)
        Me.lbFA.TabIndex = 26
        Me.lbFA.Text = "(FA)"
        Me.lbFA.Tooltip = ""
        Me.lbFA.UseMnemonic = False
        '
        'fmAnnoMese
        '
        Me.fmAnnoMese.AllowDrop = True
        Me.fmAnnoMese.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.fmAnnoMese.Appearance.Options.UseBackColor = True
        Me.fmAnnoMese.Controls.Add(Me.lbAnnobis)
        Me.fmAnnoMese.Controls.Add(Me.cbMese)
        Me.fmAnnoMese.Controls.Add(Me.lbMese)
        Me.fmAnnoMese.Controls.Add(Me.edAnno)
        Me.fmAnnoMese.Controls.Add(Me.lbAnno)
        Me.fmAnnoMese.Controls.Add(Me.ckSelPeriodo)
        Me.fmAnnoMese.Cursor = System.Windows.Forms.Cursors.Default
        Me.fmAnnoMese.Location = New System.Drawing.Point(6, 9)
        Me.fmAnnoMese.Name = "fmAnnoMese"
        Me.fmAnnoMese.Size = New System.Drawing.Size(306, 70)
        Me.fmAnnoMese.TabIndex = 15
        '
        'lbAnnobis
        '
        Me.lbAnnobis.AutoSize = True
        Me.lbAnnobis.BackColor = System.Drawing.Color.Transparent
        Me.lbAnnobis.Enabled = False
        Me.lbAnnobis.Location = New System.Drawing.Point(178, 25)
        Me.lbAnnobis.Name = "lbAnnobis"
        Me.lbAnnobis.NTSDbField = ""
        Me.lbAnnobis.Size = New System.Drawing.Size(75, 13)
        Me.lbAnnobis.TabIndex = 65
        Me.lbAnnobis.Text = "(0 = qualsiasi)"
        Me.lbAnnobis.Tooltip = ""
        Me.lbAnnobis.UseMnemonic = False
        '
        'cbMese
        '
        Me.cbMese.Cursor = System.Windows.Forms.Cursors.Default
        Me.cbMese.DataSource = Nothing
        Me.cbMese.DisplayMember = ""
        Me.cbMese.Enabled = False
        Me.cbMese.Location = New System.Drawing.Point(113, 44)
        Me.cbMese.Name = "cbMese"
        Me.cbMese.NTSDbField = ""
        Me.cbMese.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.cbMese.Properties.DropDownRows = 30
        Me.cbMese.Properties.TextEditStyle = DevExpress.XtraEditors.Controls.TextEditStyles.DisableTextEditor
        Me.cbMese.SelectedValue = ""
        Me.cbMese.Size = New System.Drawing.Size(183, 20)
        Me.cbMese.TabIndex = 64
        Me.cbMese.ValueMember = ""
        '
        'lbMese
        '
        Me.lbMese.AutoSize = True
        Me.lbMese.BackColor = System.Drawing.Color.Transparent
        Me.lbMese.Enabled = False
        Me.lbMese.Location = New System.Drawing.Point(14, 47)
        Me.lbMese.Name = "lbMese"
        Me.lbMese.NTSDbField = ""
        Me.lbMese.Size = New System.Drawing.Size(81, 13)
        Me.lbMese.TabIndex = 26
        Me.lbMese.Text = "Mese/Trimestre"
        Me.lbMese.Tooltip = ""
        Me.lbMese.UseMnemonic = False
        '
        'edAnno
        '
        Me.edAnno.Cursor = System.Windows.Forms.Cursors.Default
        Me.edAnno.EditValue = "0"
        Me.edAnno.Enabled = False
        Me.edAnno.Location = New System.Drawing.Point(113, 22)
        Me.edAnno.Name = "edAnno"
        Me.edAnno.NTSDbField = ""
        Me.edAnno.NTSFormat = "0"
        Me.edAnno.NTSForzaVisZoom = False
        Me.edAnno.NTSOldValue = ""
        Me.edAnno.Properties.Appearance.BackColor = System.Drawing.Color.White
        Me.edAnno.Properties.Appearance.Options.UseBackColor = True
        Me.edAnno.Properties.Appearance.Options.UseTextOptions = True
        Me.edAnno.Properties.Appearance.TextOptions.HAlignment = DevExpress.Utils.HorzAlignment.Far
        Me.edAnno.Properties.AppearanceDisabled.ForeColor = System.Drawing.Color.Black
        Me.edAnno.Properties.AppearanceDisabled.Options.UseForeColor = True
        Me.edAnno.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.edAnno.Properties.MaxLength = 65536
        Me.edAnno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.edAnno.Size = New System.Drawing.Size(59, 20)
        Me.edAnno.TabIndex = 24
        '
        'lbAnno
        '
        Me.lbAnno.AutoSize = True
        Me.lbAnno.BackColor = System.Drawing.Color.Transparent
        Me.lbAnno.Enabled = False
        Me.lbAnno.Location = New System.Drawing.Point(14, 25)
        Me.lbAnno.Name = "lbAnno"
        Me.lbAnno.NTSDbField = ""
        Me.lbAnno.Size = New System.Drawing.Size(32, 13)
        Me.lbAnno.TabIndex = 25
        Me.lbAnno.Text = "Anno"
        Me.lbAnno.Tooltip = ""
        Me.lbAnno.UseMnemonic = False
        '
        'ckSelPeriodo
        '
        Me.ckSelPeriodo.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckSelPeriodo.Location = New System.Drawing.Point(5, 1)
        Me.ckSelPeriodo.Name = "ckSelPeriodo"
        Me.ckSelPeriodo.NTSCheckValue = "S"
        Me.ckSelPeriodo.NTSUnCheckValue = "N"
        Me.ckSelPeriodo.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckSelPeriodo.Properties.Appearance.Options.UseBackColor = True
        Me.ckSelPeriodo.Properties.Caption = "Seleziona periodo"
        Me.ckSelPeriodo.Size = New System.Drawing.Size(114, 19)
        Me.ckSelPeriodo.TabIndex = 15
        '
        'pnPulsanti
        '
        Me.pnPulsanti.AllowDrop = True
        Me.pnPulsanti.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnPulsanti.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnPulsanti.Appearance.Options.UseBackColor = True
        Me.pnPulsanti.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnPulsanti.Controls.Add(Me.cmdRicerca)
        Me.pnPulsanti.Controls.Add(Me.cmdAnnulla)
        Me.pnPulsanti.Controls.Add(Me.cmdSeleziona)
        Me.pnPulsanti.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnPulsanti.Location = New System.Drawing.Point(733, 7)
        Me.pnPulsanti.Margin = New System.Windows.Forms.Padding(0)
        Me.pnPulsanti.Name = "pnPulsanti"
        Me.pnPulsanti.NTSActiveTrasparency = True
        Me.pnPulsanti.Size = New System.Drawing.Size(124, 74)
        Me.pnPulsanti.TabIndex = 6
        '
        'cmdRicerca
        '
        Me.cmdRicerca.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdRicerca.ImageText = ""
        Me.cmdRicerca.Location = New System.Drawing.Point(4, 1)
        Me.cmdRicerca.Margin = New System.Windows.Forms.Padding(3, 3, 3, 2)
        Me.cmdRicerca.Name = "cmdRicerca"
        Me.cmdRicerca.Size = New System.Drawing.Size(116, 23)
        Me.cmdRicerca.TabIndex = 6
        Me.cmdRicerca.Text = "&Ricerca"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.ImageText = ""
        Me.cmdAnnulla.Location = New System.Drawing.Point(3, 49)
        Me.cmdAnnulla.Margin = New System.Windows.Forms.Padding(3, 1, 3, 3)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(117, 23)
        Me.cmdAnnulla.TabIndex = 5
        Me.cmdAnnulla.Text = "Ann&ulla"
        '
        'cmdSeleziona
        '
        Me.cmdSeleziona.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSeleziona.ImageText = ""
        Me.cmdSeleziona.Location = New System.Drawing.Point(4, 25)
        Me.cmdSeleziona.Margin = New System.Windows.Forms.Padding(3, 1, 3, 2)
        Me.cmdSeleziona.Name = "cmdSeleziona"
        Me.cmdSeleziona.Size = New System.Drawing.Size(117, 23)
        Me.cmdSeleziona.TabIndex = 4
        Me.cmdSeleziona.Text = "&Seleziona"
        '
        'pnGriglia
        '
        Me.pnGriglia.AllowDrop = True
        Me.pnGriglia.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.pnGriglia.Appearance.Options.UseBackColor = True
        Me.pnGriglia.BorderStyle = DevExpress.XtraEditors.Controls.BorderStyles.NoBorder
        Me.pnGriglia.Controls.Add(Me.grSesp)
        Me.pnGriglia.Cursor = System.Windows.Forms.Cursors.Default
        Me.pnGriglia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnGriglia.Location = New System.Drawing.Point(0, 220)
        Me.pnGriglia.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.UltraFlat
        Me.pnGriglia.LookAndFeel.UseDefaultLookAndFeel = False
        Me.pnGriglia.Margin = New System.Windows.Forms.Padding(0)
        Me.pnGriglia.Name = "pnGriglia"
        Me.pnGriglia.NTSActiveTrasparency = True
        Me.pnGriglia.Size = New System.Drawing.Size(862, 257)
        Me.pnGriglia.TabIndex = 5
        '
        'grSesp
        '
        Me.grSesp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.grSesp.EmbeddedNavigator.Name = ""
        Me.grSesp.Location = New System.Drawing.Point(0, 0)
        Me.grSesp.MainView = Me.grvSesp
        Me.grSesp.Name = "grSesp"
        Me.grSesp.Size = New System.Drawing.Size(862, 257)
        Me.grSesp.TabIndex = 3
        Me.grSesp.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.grvSesp})
        '
        'grvSesp
        '
        Me.grvSesp.ActiveFilterEnabled = False
        Me.grvSesp.Appearance.FocusedCell.BackColor = System.Drawing.Color.FloralWhite
        Me.grvSesp.Appearance.FocusedCell.Options.UseBackColor = True
        Me.spt_quadrotu.AppearanceCell.Options.UseBackColor = True
        Me.spt_quadrotu.AppearanceCell.Options.UseTextOptions = True
        Me.spt_quadrotu.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_quadrotu.Caption = "TU"
        Me.spt_quadrotu.Enabled = True
        Me.spt_quadrotu.FieldName = "spt_quadrotu"
        Me.spt_quadrotu.Name = "spt_quadrotu"
        Me.spt_quadrotu.NTSRepositoryComboBox = Nothing
        Me.spt_quadrotu.NTSRepositoryItemCheck = Nothing
        Me.spt_quadrotu.NTSRepositoryItemMemo = Nothing
        Me.spt_quadrotu.NTSRepositoryItemText = Nothing
        Me.spt_quadrotu.Visible = True
        Me.spt_quadrotu.VisibleIndex = 16
        Me.grvSesp.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.spt_idelab, Me.spt_descriz, Me.spt_dataelab, Me.spt_anno, Me.spt_mese, Me.spt_tipocom, Me.spt_quadrofa, Me.spt_quadrosa, Me.spt_quadrobl, Me.spt_quadrofe, Me.spt_quadrofr, Me.spt_quadrone, Me.spt_quadronr, Me.spt_quadrodf, Me.spt_quadrofn, Me.spt_quadrose, Me.spt_quadrotu})
        Me.grvSesp.CustomizationFormBounds = New System.Drawing.Rectangle(680, 326, 208, 170)
        Me.grvSesp.Enabled = True
        Me.grvSesp.GridControl = Me.grSesp
        Me.grvSesp.GroupFooterShowMode = DevExpress.XtraGrid.Views.Grid.GroupFooterShowMode.Hidden
        Me.grvSesp.MinRowHeight = 14
        Me.grvSesp.Name = "grvSesp"
        Me.grvSesp.NTSAllowDelete = True
        Me.grvSesp.NTSAllowInsert = True
        Me.grvSesp.NTSAllowUpdate = True
        Me.grvSesp.NTSMenuContext = Nothing
        Me.grvSesp.OptionsCustomization.AllowRowSizing = True
        Me.grvSesp.OptionsFilter.AllowFilterEditor = False
        Me.grvSesp.OptionsNavigation.EnterMoveNextColumn = True
        Me.grvSesp.OptionsNavigation.UseTabKey = False
        Me.grvSesp.OptionsSelection.EnableAppearanceFocusedRow = False
        Me.grvSesp.OptionsView.ColumnAutoWidth = False
        Me.grvSesp.OptionsView.EnableAppearanceEvenRow = True
        Me.grvSesp.OptionsView.NewItemRowPosition = DevExpress.XtraGrid.Views.Grid.NewItemRowPosition.Bottom
        Me.grvSesp.OptionsView.ShowFilterPanelMode = DevExpress.XtraGrid.Views.Base.ShowFilterPanelMode.Never
        Me.grvSesp.OptionsView.ShowGroupPanel = False
        Me.grvSesp.RowHeight = 16
        '
        'spt_idelab
        '
        Me.spt_idelab.AppearanceCell.Options.UseBackColor = True
        Me.spt_idelab.AppearanceCell.Options.UseTextOptions = True
        Me.spt_idelab.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_idelab.Caption = "N° Elaborazione"
        Me.spt_idelab.Enabled = True
        Me.spt_idelab.FieldName = "spt_idelab"
        Me.spt_idelab.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_idelab.Name = "spt_idelab"
        Me.spt_idelab.NTSRepositoryComboBox = Nothing
        Me.spt_idelab.NTSRepositoryItemCheck = Nothing
        Me.spt_idelab.NTSRepositoryItemMemo = Nothing
        Me.spt_idelab.NTSRepositoryItemText = Nothing
        Me.spt_idelab.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_idelab.OptionsFilter.AllowFilter = False
        Me.spt_idelab.Visible = True
        Me.spt_idelab.VisibleIndex = 0
        Me.spt_idelab.Width = 89
        '
        'spt_descriz
        '
        Me.spt_descriz.AppearanceCell.Options.UseBackColor = True
        Me.spt_descriz.AppearanceCell.Options.UseTextOptions = True
        Me.spt_descriz.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_descriz.Caption = "Descrizione"
        Me.spt_descriz.Enabled = True
        Me.spt_descriz.FieldName = "spt_descriz"
        Me.spt_descriz.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_descriz.Name = "spt_descriz"
        Me.spt_descriz.NTSRepositoryComboBox = Nothing
        Me.spt_descriz.NTSRepositoryItemCheck = Nothing
        Me.spt_descriz.NTSRepositoryItemMemo = Nothing
        Me.spt_descriz.NTSRepositoryItemText = Nothing
        Me.spt_descriz.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_descriz.OptionsFilter.AllowFilter = False
        Me.spt_descriz.Visible = True
        Me.spt_descriz.VisibleIndex = 1
        Me.spt_descriz.Width = 174
        '
        'spt_dataelab
        '
        Me.spt_dataelab.AppearanceCell.Options.UseBackColor = True
        Me.spt_dataelab.AppearanceCell.Options.UseTextOptions = True
        Me.spt_dataelab.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_dataelab.Caption = "Data elaborazione"
        Me.spt_dataelab.Enabled = True
        Me.spt_dataelab.FieldName = "spt_dataelab"
        Me.spt_dataelab.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_dataelab.Name = "spt_dataelab"
        Me.spt_dataelab.NTSRepositoryComboBox = Nothing
        Me.spt_dataelab.NTSRepositoryItemCheck = Nothing
        Me.spt_dataelab.NTSRepositoryItemMemo = Nothing
        Me.spt_dataelab.NTSRepositoryItemText = Nothing
        Me.spt_dataelab.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_dataelab.OptionsFilter.AllowFilter = False
        Me.spt_dataelab.Visible = True
        Me.spt_dataelab.VisibleIndex = 2
        Me.spt_dataelab.Width = 108
        '
        'spt_anno
        '
        Me.spt_anno.AppearanceCell.Options.UseBackColor = True
        Me.spt_anno.AppearanceCell.Options.UseTextOptions = True
        Me.spt_anno.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_anno.Caption = "Anno"
        Me.spt_anno.Enabled = True
        Me.spt_anno.FieldName = "spt_anno"
        Me.spt_anno.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_anno.Name = "spt_anno"
        Me.spt_anno.NTSRepositoryComboBox = Nothing
        Me.spt_anno.NTSRepositoryItemCheck = Nothing
        Me.spt_anno.NTSRepositoryItemMemo = Nothing
        Me.spt_anno.NTSRepositoryItemText = Nothing
        Me.spt_anno.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_anno.OptionsFilter.AllowFilter = False
        Me.spt_anno.Visible = True
        Me.spt_anno.VisibleIndex = 3
        Me.spt_anno.Width = 51
        '
        'spt_mese
        '
        Me.spt_mese.AppearanceCell.Options.UseBackColor = True
        Me.spt_mese.AppearanceCell.Options.UseTextOptions = True
        Me.spt_mese.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_mese.Caption = "Mese/Trimestre"
        Me.spt_mese.Enabled = True
        Me.spt_mese.FieldName = "spt_mese"
        Me.spt_mese.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_mese.Name = "spt_mese"
        Me.spt_mese.NTSRepositoryComboBox = Nothing
        Me.spt_mese.NTSRepositoryItemCheck = Nothing
        Me.spt_mese.NTSRepositoryItemMemo = Nothing
        Me.spt_mese.NTSRepositoryItemText = Nothing
        Me.spt_mese.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_mese.OptionsFilter.AllowFilter = False
        Me.spt_mese.Visible = True
        Me.spt_mese.VisibleIndex = 4
        Me.spt_mese.Width = 111
        '
        'spt_tipocom
        '
        Me.spt_tipocom.AppearanceCell.Options.UseBackColor = True
        Me.spt_tipocom.AppearanceCell.Options.UseTextOptions = True
        Me.spt_tipocom.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_tipocom.Caption = "Tipo comunicazione"
        Me.spt_tipocom.Enabled = True
        Me.spt_tipocom.FieldName = "spt_tipocom"
        Me.spt_tipocom.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_tipocom.Name = "spt_tipocom"
        Me.spt_tipocom.NTSRepositoryComboBox = Nothing
        Me.spt_tipocom.NTSRepositoryItemCheck = Nothing
        Me.spt_tipocom.NTSRepositoryItemMemo = Nothing
        Me.spt_tipocom.NTSRepositoryItemText = Nothing
        Me.spt_tipocom.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_tipocom.OptionsFilter.AllowFilter = False
        Me.spt_tipocom.Visible = True
        Me.spt_tipocom.VisibleIndex = 5
        Me.spt_tipocom.Width = 110
        '
        'spt_quadrofa
        '
        Me.spt_quadrofa.AppearanceCell.Options.UseBackColor = True
        Me.spt_quadrofa.AppearanceCell.Options.UseTextOptions = True
        Me.spt_quadrofa.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_quadrofa.Caption = "FA"
        Me.spt_quadrofa.Enabled = True
        Me.spt_quadrofa.FieldName = "spt_quadrofa"
        Me.spt_quadrofa.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_quadrofa.Name = "spt_quadrofa"
        Me.spt_quadrofa.NTSRepositoryComboBox = Nothing
        Me.spt_quadrofa.NTSRepositoryItemCheck = Nothing
        Me.spt_quadrofa.NTSRepositoryItemMemo = Nothing
        Me.spt_quadrofa.NTSRepositoryItemText = Nothing
        Me.spt_quadrofa.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_quadrofa.OptionsFilter.AllowFilter = False
        Me.spt_quadrofa.Visible = True
        Me.spt_quadrofa.VisibleIndex = 6
        Me.spt_quadrofa.Width = 38
        '
        'spt_quadrosa
        '
        Me.spt_quadrosa.AppearanceCell.Options.UseBackColor = True
        Me.spt_quadrosa.AppearanceCell.Options.UseTextOptions = True
        Me.spt_quadrosa.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_quadrosa.Caption = "SA"
        Me.spt_quadrosa.Enabled = True
        Me.spt_quadrosa.FieldName = "spt_quadrosa"
        Me.spt_quadrosa.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_quadrosa.Name = "spt_quadrosa"
        Me.spt_quadrosa.NTSRepositoryComboBox = Nothing
        Me.spt_quadrosa.NTSRepositoryItemCheck = Nothing
        Me.spt_quadrosa.NTSRepositoryItemMemo = Nothing
        Me.spt_quadrosa.NTSRepositoryItemText = Nothing
        Me.spt_quadrosa.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_quadrosa.OptionsFilter.AllowFilter = False
        Me.spt_quadrosa.Visible = True
        Me.spt_quadrosa.VisibleIndex = 7
        Me.spt_quadrosa.Width = 38
        '
        'spt_quadrobl
        '
        Me.spt_quadrobl.AppearanceCell.Options.UseBackColor = True
        Me.spt_quadrobl.AppearanceCell.Options.UseTextOptions = True
        Me.spt_quadrobl.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_quadrobl.Caption = "BL"
        Me.spt_quadrobl.Enabled = True
        Me.spt_quadrobl.FieldName = "spt_quadrobl"
        Me.spt_quadrobl.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_quadrobl.Name = "spt_quadrobl"
        Me.spt_quadrobl.NTSRepositoryComboBox = Nothing
        Me.spt_quadrobl.NTSRepositoryItemCheck = Nothing
        Me.spt_quadrobl.NTSRepositoryItemMemo = Nothing
        Me.spt_quadrobl.NTSRepositoryItemText = Nothing
        Me.spt_quadrobl.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_quadrobl.OptionsFilter.AllowFilter = False
        Me.spt_quadrobl.Visible = True
        Me.spt_quadrobl.VisibleIndex = 8
        Me.spt_quadrobl.Width = 38
        '
        'spt_quadrofe
        '
        Me.spt_quadrofe.AppearanceCell.Options.UseBackColor = True
        Me.spt_quadrofe.AppearanceCell.Options.UseTextOptions = True
        Me.spt_quadrofe.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_quadrofe.Caption = "FE"
        Me.spt_quadrofe.Enabled = True
        Me.spt_quadrofe.FieldName = "spt_quadrofe"
        Me.spt_quadrofe.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_quadrofe.Name = "spt_quadrofe"
        Me.spt_quadrofe.NTSRepositoryComboBox = Nothing
        Me.spt_quadrofe.NTSRepositoryItemCheck = Nothing
        Me.spt_quadrofe.NTSRepositoryItemMemo = Nothing
        Me.spt_quadrofe.NTSRepositoryItemText = Nothing
        Me.spt_quadrofe.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_quadrofe.OptionsFilter.AllowFilter = False
        Me.spt_quadrofe.Visible = True
        Me.spt_quadrofe.VisibleIndex = 9
        Me.spt_quadrofe.Width = 38
        '
        'spt_quadrofr
        '
        Me.spt_quadrofr.AppearanceCell.Options.UseBackColor = True
        Me.spt_quadrofr.AppearanceCell.Options.UseTextOptions = True
        Me.spt_quadrofr.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_quadrofr.Caption = "FR"
        Me.spt_quadrofr.Enabled = True
        Me.spt_quadrofr.FieldName = "spt_quadrofr"
        Me.spt_quadrofr.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_quadrofr.Name = "spt_quadrofr"
        Me.spt_quadrofr.NTSRepositoryComboBox = Nothing
        Me.spt_quadrofr.NTSRepositoryItemCheck = Nothing
        Me.spt_quadrofr.NTSRepositoryItemMemo = Nothing
        Me.spt_quadrofr.NTSRepositoryItemText = Nothing
        Me.spt_quadrofr.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_quadrofr.OptionsFilter.AllowFilter = False
        Me.spt_quadrofr.Visible = True
        Me.spt_quadrofr.VisibleIndex = 10
        Me.spt_quadrofr.Width = 38
        '
        'spt_quadrone
        '
        Me.spt_quadrone.AppearanceCell.Options.UseBackColor = True
        Me.spt_quadrone.AppearanceCell.Options.UseTextOptions = True
        Me.spt_quadrone.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_quadrone.Caption = "NE"
        Me.spt_quadrone.Enabled = True
        Me.spt_quadrone.FieldName = "spt_quadrone"
        Me.spt_quadrone.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_quadrone.Name = "spt_quadrone"
        Me.spt_quadrone.NTSRepositoryComboBox = Nothing
        Me.spt_quadrone.NTSRepositoryItemCheck = Nothing
        Me.spt_quadrone.NTSRepositoryItemMemo = Nothing
        Me.spt_quadrone.NTSRepositoryItemText = Nothing
        Me.spt_quadrone.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_quadrone.OptionsFilter.AllowFilter = False
        Me.spt_quadrone.Visible = True
        Me.spt_quadrone.VisibleIndex = 11
        Me.spt_quadrone.Width = 38
        '
        'spt_quadronr
        '
        Me.spt_quadronr.AppearanceCell.Options.UseBackColor = True
        Me.spt_quadronr.AppearanceCell.Options.UseTextOptions = True
        Me.spt_quadronr.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_quadronr.Caption = "NR"
        Me.spt_quadronr.Enabled = True
        Me.spt_quadronr.FieldName = "spt_quadronr"
        Me.spt_quadronr.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_quadronr.Name = "spt_quadronr"
        Me.spt_quadronr.NTSRepositoryComboBox = Nothing
        Me.spt_quadronr.NTSRepositoryItemCheck = Nothing
        Me.spt_quadronr.NTSRepositoryItemMemo = Nothing
        Me.spt_quadronr.NTSRepositoryItemText = Nothing
        Me.spt_quadronr.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_quadronr.OptionsFilter.AllowFilter = False
        Me.spt_quadronr.Visible = True
        Me.spt_quadronr.VisibleIndex = 12
        Me.spt_quadronr.Width = 38
        '
        'spt_quadrodf
        '
        Me.spt_quadrodf.AppearanceCell.Options.UseBackColor = True
        Me.spt_quadrodf.AppearanceCell.Options.UseTextOptions = True
        Me.spt_quadrodf.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_quadrodf.Caption = "DF"
        Me.spt_quadrodf.Enabled = True
        Me.spt_quadrodf.FieldName = "spt_quadrodf"
        Me.spt_quadrodf.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_quadrodf.Name = "spt_quadrodf"
        Me.spt_quadrodf.NTSRepositoryComboBox = Nothing
        Me.spt_quadrodf.NTSRepositoryItemCheck = Nothing
        Me.spt_quadrodf.NTSRepositoryItemMemo = Nothing
        Me.spt_quadrodf.NTSRepositoryItemText = Nothing
        Me.spt_quadrodf.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_quadrodf.OptionsFilter.AllowFilter = False
        Me.spt_quadrodf.Visible = True
        Me.spt_quadrodf.VisibleIndex = 13
        Me.spt_quadrodf.Width = 38
        '
        'spt_quadrofn
        '
        Me.spt_quadrofn.AppearanceCell.Options.UseBackColor = True
        Me.spt_quadrofn.AppearanceCell.Options.UseTextOptions = True
        Me.spt_quadrofn.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_quadrofn.Caption = "FN"
        Me.spt_quadrofn.Enabled = True
        Me.spt_quadrofn.FieldName = "spt_quadrofn"
        Me.spt_quadrofn.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_quadrofn.Name = "spt_quadrofn"
        Me.spt_quadrofn.NTSRepositoryComboBox = Nothing
        Me.spt_quadrofn.NTSRepositoryItemCheck = Nothing
        Me.spt_quadrofn.NTSRepositoryItemMemo = Nothing
        Me.spt_quadrofn.NTSRepositoryItemText = Nothing
        Me.spt_quadrofn.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_quadrofn.OptionsFilter.AllowFilter = False
        Me.spt_quadrofn.Visible = True
        Me.spt_quadrofn.VisibleIndex = 14
        Me.spt_quadrofn.Width = 38
        '
        'spt_quadrose
        '
        Me.spt_quadrose.AppearanceCell.Options.UseBackColor = True
        Me.spt_quadrose.AppearanceCell.Options.UseTextOptions = True
        Me.spt_quadrose.AppearanceCell.TextOptions.WordWrap = DevExpress.Utils.WordWrap.Wrap
        Me.spt_quadrose.Caption = "SE"
        Me.spt_quadrose.Enabled = True
        Me.spt_quadrose.FieldName = "spt_quadrose"
        Me.spt_quadrose.FilterMode = DevExpress.XtraGrid.ColumnFilterMode.DisplayText
        Me.spt_quadrose.Name = "spt_quadrose"
        Me.spt_quadrose.NTSRepositoryComboBox = Nothing
        Me.spt_quadrose.NTSRepositoryItemCheck = Nothing
        Me.spt_quadrose.NTSRepositoryItemMemo = Nothing
        Me.spt_quadrose.NTSRepositoryItemText = Nothing
        Me.spt_quadrose.OptionsColumn.AllowSort = DevExpress.Utils.DefaultBoolean.[False]
        Me.spt_quadrose.OptionsFilter.AllowFilter = False
        Me.spt_quadrose.Visible = True
        Me.spt_quadrose.VisibleIndex = 15
        Me.spt_quadrose.Width = 38
        '
        'ckQuadroTU
        '
        Me.ckQuadroTU.Cursor = System.Windows.Forms.Cursors.Default
        Me.ckQuadroTU.EditValue = True
        Me.ckQuadroTU.Location = New System.Drawing.Point(27, 103)
        Me.ckQuadroTU.Name = "ckQuadroTU"
        Me.ckQuadroTU.NTSCheckValue = "S"
        Me.ckQuadroTU.NTSUnCheckValue = "N"
        Me.ckQuadroTU.Properties.Appearance.BackColor = System.Drawing.Color.Transparent
        Me.ckQuadroTU.Properties.Appearance.Options.UseBackColor = True
        Me.ckQuadroTU.Properties.Caption = "Operazioni legate al turismo"
        Me.ckQuadroTU.Size = New System.Drawing.Size(162, 19)
        Me.ckQuadroTU.TabIndex = 686
        '
        'lbTU
        '
        Me.lbTU.AutoSize = True
        Me.lbTU.BackColor = System.Drawing.Color.Transparent
        Me.lbTU.Location = New System.Drawing.Point(2, 105)
        Me.lbTU.Name = "lbTU"
        Me.lbTU.NTSDbField = ""
        Me.lbTU.Size = New System.Drawing.Size(28, 13)
        Me.lbTU.TabIndex = 685
        Me.lbTU.Text = "(TU)"
        Me.lbTU.Tooltip = ""
        Me.lbTU.UseMnemonic = False
        '
        'FRMEFSESP
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.ClientSize = New System.Drawing.Size(862, 477)
        Me.Controls.Add(Me.pnGriglia)
        Me.Controls.Add(Me.pnControlli)
        Me.MinimizeBox = False
        Me.Name = "FRMEFSESP"
        Me.Text = "SELEZIONE SPESOMETRO"
        CType(Me.pnControlli, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnControlli.ResumeLayout(False)
        CType(Me.ckQuadri, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ckQuadri.ResumeLayout(False)
        CType(Me.pnCheck2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCheck2.ResumeLayout(False)
        Me.pnCheck2.PerformLayout()
        CType(Me.ckQuadroNE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckQuadroSE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckQuadroFN.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckQuadroNR.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckQuadroDF.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnCheck1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCheck1.ResumeLayout(False)
        Me.pnCheck1.PerformLayout()
        CType(Me.ckQuadroFA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckQuadroSA.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckQuadroBL.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckQuadroFR.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckQuadroFE.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.fmAnnoMese, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fmAnnoMese.ResumeLayout(False)
        Me.fmAnnoMese.PerformLayout()
        CType(Me.cbMese.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.edAnno.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckSelPeriodo.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnPulsanti, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnPulsanti.ResumeLayout(False)
        CType(Me.pnGriglia, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnGriglia.ResumeLayout(False)
        CType(Me.grSesp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.grvSesp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ckQuadroTU.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class

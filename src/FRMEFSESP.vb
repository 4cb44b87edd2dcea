' A dialog for picking one stored elaboration. The user filters by an optional year and month or
' quarter and by at least one section (quadro) checkbox, and the matching header rows appear in a
' grid. The caller runs Init, then InitEntity, before the form loads, because Load and every
' search use oCleSpes. A search calls oCleSpes.SelezionaDati to fill dsSesp, which reaches the
' grid through dcSesp. A valid selection writes the row's id into oCleSpes.lSespIdelab and clears
' bSespAnnullato before closing. Any other way of closing leaves bSespAnnullato True, as Load set
' it.
Option Explicit On

Imports SytaVan.CLN__STD
Imports SytaVan.CLN_SQL.clsDataTable
Imports SytaVan.CLN__STD.StruValoreParam

Partial Public Class FRMEFSESP
    Inherits FRM__CHIL

    ''' <summary>
    ''' Entity that runs the query and carries the result back to the caller. It is assigned in
    ''' InitEntity, and after the form closes the caller reads lSespIdelab and bSespAnnullato from
    ''' it.
    ''' </summary>
    Public oCleSpes As CLEEFSPES
    Public oCallParams As CLE__CLDP

    ''' <summary>
    ''' Filled by SelezionaDati on each search; the grid shows its "SPTESTATE" table.
    ''' </summary>
    Public dsSesp As New DataSet
    ''' <summary>
    ''' Sits between the SPTESTATE table and grSesp, so each search only has to swap its DataSource.
    ''' </summary>
    Public dcSesp As New BindingSource

    ''' <summary>
    ''' When Ditta is empty, the company falls back to the application's current one. The method
    ''' always returns True.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        GctlTipoDoc = ""

        InitializeComponent()

        ' Runs after InitializeComponent, so the designed size becomes the smallest size the user
        ' can resize the window to.
        Me.MinimumSize = Me.Size

        Return True
    End Function

    ''' <summary>
    ''' Builds the lookup tables and sets up every filter control and grid column. The month table
    ''' is built twice, once for the cbMese filter and once for the spt_mese grid column.
    ''' </summary>
    Public Overridable Sub InitControls()

        Dim dt As New DataTable
        Dim dt_mese As New DataTable
        Dim dt_tipocom As New DataTable

        ' Paired with the call using True after the Try block, so the closing call still runs when
        ' setup throws.
        Me.InitControlsBeginEndInit(Me, False)

        Try

            dt.Columns.Add("cod", GetType(Integer))
            dt.Columns.Add("val", GetType(String))

            ' Code 0 means no month filter, codes 1 to 12 are single months and codes 13 to 16 are
            ' quarters; for example, 14 covers April to June.
            dt.Rows.Add(0, "(Qualsiasi)")
            dt.Rows.Add(1, "Gennaio")
            dt.Rows.Add(2, "Febbraio")
            dt.Rows.Add(3, "Marzo")
            dt.Rows.Add(4, "Aprile")
            dt.Rows.Add(5, "Maggio")
            dt.Rows.Add(6, "Giugno")
            dt.Rows.Add(7, "Luglio")
            dt.Rows.Add(8, "Agosto")
            dt.Rows.Add(9, "Settembre")
            dt.Rows.Add(10, "Ottobre")
            dt.Rows.Add(11, "Novembre")
            dt.Rows.Add(12, "Dicembre")
            dt.Rows.Add(13, "Gennaio-Febbraio-Marzo")
            dt.Rows.Add(14, "Aprile-Maggio-Giugno")
            dt.Rows.Add(15, "Luglio-Agosto-Settembre")
            dt.Rows.Add(16, "Ottobre-Novembre-Dicembre")

            dt.AcceptChanges()

            ' Checkboxes store "S" when checked and "N" when not.
            ckSelPeriodo.NTSSetParam(oMenu, oApp.Tr(Me, 130244225623466812, "Seleziona periodo"), "S", "N")
            ' Accepts 0 to 2099 with 0 as the default, where 0 means no year. The lower bound of
            ' 1900 for a real year is checked in cmdRicerca_Click.
            edAnno.NTSSetParam(oMenu, oApp.Tr(Me, 130244227567955540, "anno"), "0", 4, 0, 2099)

            cbMese.NTSSetParam(oApp.Tr(Me, 130244227129676992, "Mese/Trimestre"))
            cbMese.DataSource = dt
            cbMese.ValueMember = "cod"
            cbMese.DisplayMember = "val"

            ckQuadroFA.NTSSetParam(oMenu, oApp.Tr(Me, 130244228373670072, "Operazioni documentate da fattura esposte in forma aggregata"), "S", "N")
            ckQuadroSA.NTSSetParam(oMenu, oApp.Tr(Me, 130244228388231178, "Operazioni senza fattura esposte in forma aggregata"), "S", "N")
            ckQuadroBL.NTSSetParam(oMenu, oApp.Tr(Me, 130244228403680990, "Operazioni con paesi Black-List/con soggetti non residenti/Acquisti servizi da non residenti"), "S", "N")
            ckQuadroFE.NTSSetParam(oMenu, oApp.Tr(Me, 130244228418017478, "Fatture emesse"), "S", "N")
            ckQuadroFR.NTSSetParam(oMenu, oApp.Tr(Me, 130244228448780378, "Fatture ricevute"), "S", "N")
            ckQuadroNE.NTSSetParam(oMenu, oApp.Tr(Me, 130244228463214526, "Note di variazione emesse"), "S", "N")
            ckQuadroNR.NTSSetParam(oMenu, oApp.Tr(Me, 130244228477511950, "Note di variazione ricevute"), "S", "N")
            ckQuadroDF.NTSSetParam(oMenu, oApp.Tr(Me, 130244228492258610, "Operazioni senza fattura"), "S", "N")
            ckQuadroFN.NTSSetParam(oMenu, oApp.Tr(Me, 130244228515628648, "Operazioni con soggetti non residenti"), "S", "N")
            ckQuadroSE.NTSSetParam(oMenu, oApp.Tr(Me, 130244228530346010, "Acquisti di servizi da non residenti/Acquisti da operat. di San Marino"), "S", "N")
            ckQuadroTU.NTSSetParam(oMenu, oApp.Tr(Me, 130815242296730860, "Operazioni legate al turismo"), "S", "N")

            dt_mese.Columns.Add("cod", GetType(Integer))
            dt_mese.Columns.Add("val", GetType(String))

            dt_mese.Rows.Add(0, "(Qualsiasi)")
            dt_mese.Rows.Add(1, "Gennaio")
            dt_mese.Rows.Add(2, "Febbraio")
            dt_mese.Rows.Add(3, "Marzo")
            dt_mese.Rows.Add(4, "Aprile")
            dt_mese.Rows.Add(5, "Maggio")
            dt_mese.Rows.Add(6, "Giugno")
            dt_mese.Rows.Add(7, "Luglio")
            dt_mese.Rows.Add(8, "Agosto")
            dt_mese.Rows.Add(9, "Settembre")
            dt_mese.Rows.Add(10, "Ottobre")
            dt_mese.Rows.Add(11, "Novembre")
            dt_mese.Rows.Add(12, "Dicembre")
            dt_mese.Rows.Add(13, "Gennaio-Febbraio-Marzo")
            dt_mese.Rows.Add(14, "Aprile-Maggio-Giugno")
            dt_mese.Rows.Add(15, "Luglio-Agosto-Settembre")
            dt_mese.Rows.Add(16, "Ottobre-Novembre-Dicembre")

            dt_mese.AcceptChanges()

            dt_tipocom.Columns.Add("cod", GetType(String))
            dt_tipocom.Columns.Add("val", GetType(String))

            ' Communication types: O ordinary, S replacement, A cancellation. Rows of type A are
            ' refused in cmdSeleziona_Click.
            dt_tipocom.Rows.Add("O", "Ordinaria")
            dt_tipocom.Rows.Add("S", "Sostitutiva")
            dt_tipocom.Rows.Add("A", "Annullamento")

            dt_tipocom.AcceptChanges()

            '-----------------------------------------------------------------------------------------------------
            '                       GRIGLIA: SELEZIONE SPESOMETRO
            '-----------------------------------------------------------------------------------------------------
            grvSesp.NTSSetParam(oMenu, "Griglia selezione spesometro")

            'MAPPING COLONNE
            spt_idelab.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130239853858593952, "N° Elaborazione"), "0", 9, 0, 999999999)
            spt_descriz.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130244205368480066, "Descrizione"), 255, True)
            spt_dataelab.NTSSetParamDATA(oMenu, oApp.Tr(Me, 130244205842531472, "Data"), True)
            spt_anno.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130244206115569300, "Anno"), "0", 9, 0, 9999)
            spt_mese.NTSSetParamCMB(oMenu, oApp.Tr(Me, 130244209391222424, "Mese/Trimestre"), dt_mese, "val", "cod")
            spt_tipocom.NTSSetParamCMB(oMenu, oApp.Tr(Me, 130244210185999036, "Tipo comunicazione"), dt_tipocom, "val", "cod")
            spt_quadrofa.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130244211137012116, "FA"), "S", "N")
            spt_quadrosa.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130244211153028356, "SA"), "S", "N")
            spt_quadrobl.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130244211168741850, "BL"), "S", "N")
            spt_quadrofe.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130244211187502336, "FE"), "S", "N")
            spt_quadrofr.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130244211202805658, "FR"), "S", "N")
            spt_quadrone.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130244211217630446, "NE"), "S", "N")
            spt_quadronr.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130244211231664188, "NR"), "S", "N")
            spt_quadrodf.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130244211246235060, "DF"), "S", "N")
            spt_quadrofn.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130244211260444590, "FN"), "S", "N")
            spt_quadrose.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130244211276011594, "SE"), "S", "N")
            spt_quadrotu.NTSSetParamCHK(oMenu, oApp.Tr(Me, 130815242554869137, "TU"), "S", "N")

            ' The grid only displays results: rows can't be inserted or deleted here.
            grvSesp.NTSAllowDelete = False
            grvSesp.NTSAllowUpdate = True
            grvSesp.NTSAllowInsert = False
            grvSesp.Enabled = False

            ' Runs the script hook named InitControls after all controls are configured.
            NTSScriptExec("InitControls", Me, Nothing)

        Catch ex As Exception

            ' The error is reported, and setup continues to the EndInit call.
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

        Me.InitControlsBeginEndInit(Me, True)

    End Sub

    ''' <summary>
    ''' Must be called before the form loads, because FRMEFSESP_Load writes to oCleSpes. It also
    ''' routes the entity's RemoteEvent to GestisciEventiEntity.
    ''' </summary>
    Public Overridable Sub InitEntity(ByRef cleSpes As CLEEFSPES)

        oCleSpes = cleSpes

        AddHandler oCleSpes.RemoteEvent, AddressOf GestisciEventiEntity

    End Sub

    Public Overridable Sub FRMEFSESP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try

            ' Starts as cancelled, so closing the form without a valid selection tells the caller
            ' nothing was chosen.
            oCleSpes.bSespAnnullato = True

            NTSDisableEnterComeTab()

            ' Controls are configured first, so the rules and default values applied next act on
            ' controls that are already set up.
            InitControls()

            GctlSetRoules()

            Me.GctlApplicaDefaultValue(False)

        Catch EX As Exception

            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub FRMEFSESP_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ActivatedFirst
        Try

            ' Runs a search as soon as the form is first shown, using the default filters. If no
            ' section checkbox is checked by default, the user sees the "select at least one
            ' section" message.
            cmdRicerca_Click(Me, Nothing)

        Catch EX As Exception

            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub FRMEFSESP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try

            ' Enter selects the current row when the grid has focus and holds rows; otherwise it
            ' starts a search. Setting Handled stops the key from being processed any further.
            If e.KeyCode = Keys.Enter Then

                If grvSesp.Focused And grvSesp.RowCount > 0 Then

                    e.Handled = True
                    cmdSeleziona_Click(Me, Nothing)

                Else

                    e.Handled = True
                    cmdRicerca_Click(Me, Nothing)

                End If

            End If

        Catch EX As Exception

            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub

    Public Overridable Sub ckSelPeriodo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckSelPeriodo.CheckedChanged
        Try

            ' Checking the box hands the year and month controls to GctlSetVisEnab. Unchecking
            ' resets the year to 0 and the month to 0 (any) and disables them, so the next search
            ' sends neutral period values.
            If ckSelPeriodo.Checked = True Then

                Me.GctlSetVisEnab(lbAnno, False)
                Me.GctlSetVisEnab(lbAnnobis, False)
                Me.GctlSetVisEnab(lbMese, False)
                Me.GctlSetVisEnab(edAnno, False)
                Me.GctlSetVisEnab(cbMese, False)

                edAnno.Focus()

            Else

                lbAnno.Enabled = False
                lbAnnobis.Enabled = False
                lbMese.Enabled = False
                edAnno.Text = "0"
                cbMese.SelectedValue = "0"
                edAnno.Enabled = False
                cbMese.Enabled = False

            End If

        Catch EX As Exception

            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub

    ''' <summary>
    ''' A double-click on the grid behaves like the select button.
    ''' </summary>
    Public Overridable Sub grSesp_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grSesp.MouseDoubleClick
        Try

            cmdSeleziona_Click(Me, Nothing)

        Catch EX As Exception

            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub

    Public Overridable Sub cmdRicerca_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdRicerca.Click
        Try

            ' Commits the value of the control still being edited, so the checks below read
            ' current values.
            ValidaLastControl()

            ' The year is checked only when period selection is on, and 0 passes as "no year". For
            ' example, 1850 is rejected while 0 and 2024 pass; the 2099 upper bound is already
            ' enforced by edAnno.
            If ckSelPeriodo.Checked = True And NTSCInt(edAnno.Text) <> 0 And NTSCInt(edAnno.Text) < 1900 Then

                oApp.MsgBoxInfo(oApp.Tr(Me, 127791222142187500, "Attenzione!" & vbCrLf & _
                                                                "L'anno, se indicato, deve essere compreso fra 1900 e 2099."))

                edAnno.Focus()

                Exit Sub

            End If

            ' A search needs at least one of the eleven section checkboxes.
            If ckQuadroFA.Checked = False And ckQuadroSA.Checked = False And _
            ckQuadroBL.Checked = False And ckQuadroFE.Checked = False And _
            ckQuadroFR.Checked = False And ckQuadroNE.Checked = False And _
            ckQuadroNR.Checked = False And ckQuadroDF.Checked = False And _
            ckQuadroFN.Checked = False And ckQuadroSE.Checked = False And _
            ckQuadroTU.Checked = False Then

                oApp.MsgBoxInfo(oApp.Tr(Me, 130244235575398356, "Attenzione!" & vbCrLf & _
                                                                "Selezionare almeno un quadro."))

                ckQuadroFA.Focus()

                Exit Sub

            End If

            ' Sends the period flag, the year, the month or quarter code (0 to 16) and the eleven
            ' section flags in checkbox order, and fills dsSesp.
            oCleSpes.SelezionaDati(ckSelPeriodo.Checked, NTSCInt(edAnno.Text), NTSCInt(cbMese.SelectedValue), ckQuadroFA.Checked, ckQuadroSA.Checked, ckQuadroBL.Checked, _
            ckQuadroFE.Checked, ckQuadroFR.Checked, ckQuadroNE.Checked, ckQuadroNR.Checked, ckQuadroDF.Checked, ckQuadroFN.Checked, ckQuadroSE.Checked, ckQuadroTU.Checked, dsSesp)

            dcSesp.DataSource = dsSesp.Tables("SPTESTATE")

            ' Marks the loaded rows as unchanged, so later edits in the grid are the only pending
            ' changes.
            dsSesp.AcceptChanges()


            grSesp.DataSource = dcSesp

            If grvSesp.RowCount > 0 Then

                ' Lets pending UI messages run so the grid finishes binding before it takes focus
                ' and moves to the first row.
                Application.DoEvents()
                grvSesp.Focus()
                grvSesp.NTSMoveFirstRowColunn()

            Else

                oApp.MsgBoxInfo(oApp.Tr(Me, 127791222142968750, "La ricerca non ha restituito nessun risultato."))

                ' When the search was started by clicking the button, focus goes back to the last
                ' input control.
                If cmdRicerca.Focused Then

                    NTSLastControlFocussed.Focus()

                End If

            End If

        Catch ex As Exception

            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    Public Overridable Sub cmdSeleziona_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSeleziona.Click
        Try

            'SE LA DATATABLE ("SPTESTATE") NON ESISTE ESCO
            If dsSesp.Tables.Count = 0 Then Exit Sub

            'SE NON SONO PRESENTI RECORD ESCO (NESSUN RECORD SELEZIONABILE O SELEZIONATO)
            If dsSesp.Tables(0).Rows.Count = 0 Then Exit Sub


            ' Rows with communication type "A" (cancellation) can't be returned to the caller.
            If NTSCStr(grvSesp.NTSGetCurrentDataRow()("spt_tipocom")) = "A" Then

                oApp.MsgBoxInfo(oApp.Tr(Me, 130270071136561621, "Attenzione!" & vbCrLf & "Tipo di comunicazione non selezionabile."))

                Exit Sub

            End If

            ' The id is stored and the cancelled flag cleared before closing, because the caller
            ' reads both after the form is gone.
            oCleSpes.lSespIdelab = NTSCInt(grvSesp.NTSGetCurrentDataRow()("spt_idelab"))
            oCleSpes.bSespAnnullato = False

            Me.Close()


        Catch EX As Exception

            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try

    End Sub

    ''' <summary>
    ''' Closes without touching oCleSpes, so bSespAnnullato stays True as set in Load.
    ''' </summary>
    Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try

            Me.Close()

        Catch ex As Exception

            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

        End Try
    End Sub

End Class

' Shows a child dialog where the user picks one section code (spt_quadro) to insert, offering only
' codes that have no row yet in the entity's shared SPTESTATE table. Init stores the menu, app,
' parameters and company code and builds the form. InitEntity must then attach the CLEEFSPES
' entity before the form loads, because Load calls InitControls, which reads oCleSpes. The outcome
' goes back through entity fields: strInquQuadro holds the chosen code, bInquAnnullato stays True
' unless OK is pressed, and bInquNoUlterioriQuadri is set when no code was left to offer.
Imports System.Windows.Forms
Imports SytaVan.CLN__STD
Imports DevExpress.XtraEditors

Public Class FRMEFINQU
    Inherits SytaVan.FRM__CHIL
    Public oCallParams As CLE__CLDP

    Public oCleSpes As CLEEFSPES

    ''' <summary>
    ''' A non-empty Ditta overrides the company taken from the app. The function always returns
    ''' True. MinimumSize is copied after InitializeComponent, so the designed size becomes the
    ''' smallest size the user can shrink the form to.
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

        GctlTipoDoc = "" ' se è un anagrafico passare tipo dato altrimenti lasciare vuoto
        InitializeComponent()
        Me.MinimumSize = Me.Size

        Return True
    End Function

#Region "Oggetti"

    ''-- init comboBox ---
    Public Overridable Sub InitControls()
        ' This call is paired with the one after the Try block, so the closing call still runs
        ' when building the list throws.
        InitControlsBeginEndInit(Me, False)
        Dim dt As New DataTable

        Try
            dt.Columns.Add("cod", GetType(System.String))
            dt.Columns.Add("val", GetType(System.String))

            ' Format A offers FA and SA, and format B offers FE through SE, in both cases only
            ' when bModuloSP is set; any other format goes straight to the common codes. Each code
            ' is added only when Select finds no existing row, so a section already present is
            ' never offered again. Example: format B with FE and NE already present lists FR, NR,
            ' DF, FN and SE, then BL and TU when they apply.
            Select Case oCleSpes.strFormato
                Case "A"
                    If oCleSpes.bModuloSP Then
                        If oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = 'FA'").Length = 0 Then
                            dt.Rows.Add("FA", "FA - Operazioni documentate da fattura esposte in forma aggregata")
                        End If
                        If oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = 'SA'").Length = 0 Then
                            dt.Rows.Add("SA", "SA - Operazioni senza fattura esposte in forma aggregata")
                        End If
                    End If
                Case "B"
                    If oCleSpes.bModuloSP Then
                        If oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = 'FE'").Length = 0 Then
                            dt.Rows.Add("FE", "FE - Fatture emesse")
                        End If
                        If oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = 'FR'").Length = 0 Then
                            dt.Rows.Add("FR", "FR - Fatture ricevute")
                        End If
                        If oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = 'NE'").Length = 0 Then
                            dt.Rows.Add("NE", "NE - Note di variazione emesse")
                        End If
                        If oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = 'NR'").Length = 0 Then
                            dt.Rows.Add("NR", "NR - Note di variazione ricevute")
                        End If
                        If oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = 'DF'").Length = 0 Then
                            dt.Rows.Add("DF", "DF - Operazioni senza fattura")
                        End If
                        If oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = 'FN'").Length = 0 Then
                            dt.Rows.Add("FN", "FN - Operazioni con soggetti non residenti")
                        End If
                        If oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = 'SE'").Length = 0 Then
                            dt.Rows.Add("SE", "SE - Acquisti di servizi da non residenti/Acquisti da operatori di San Marino")
                        End If
                    End If
            End Select

            ' BL is checked for every format, whatever bModuloSP is.
            If oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = 'BL'").Length = 0 Then
                dt.Rows.Add("BL", "BL - Operazioni con paesi Black-List/con soggetti non residenti/Acquisti servizi da non residenti")
            End If

            ' TU is offered only when IsAcquistiRSM is false.
            If Not oCleSpes.IsAcquistiRSM Then
                If oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = 'TU'").Length = 0 Then
                    dt.Rows.Add("TU", "TU - Operazioni legate al turismo")
                End If
            End If

            ' ValueMember is the cod column, which cmdOk_Click reads back through SelectedValue;
            ' the user sees the description.
            cbQuadro.DataSource = dt
            cbQuadro.ValueMember = "cod"
            cbQuadro.DisplayMember = "val"

            cbQuadro.NTSSetParam(oApp.Tr(Me, 130246576603808508, "Selezione Quadro da inserire"))

            NTSScriptExec("InitControls", Me, Nothing)

        Catch sysEx As Exception
            ' After an exception the combo may hold only the rows added before the failure, or no
            ' data source at all.
            Dim strErr As String = GestError(sysEx, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        InitControlsBeginEndInit(Me, True)
    End Sub

#End Region

#Region "Metodi e Funzioni Gestione Entity"

    ''' <summary>
    ''' Must run before the form loads. It also subscribes this form to the entity's RemoteEvent.
    ''' </summary>
    Public Overridable Sub InitEntity(ByRef cleSpes As CLEEFSPES)
        Me.oCleSpes = cleSpes
        AddHandler oCleSpes.RemoteEvent, AddressOf GestisciEventiEntity
    End Sub

#End Region

    Public Overridable Sub FRMEFINQU_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call InitControls()

            ' The flag is reset on every load. When no code is left, the form closes itself at
            ' once and leaves bInquAnnullato untouched.
            oCleSpes.bInquNoUlterioriQuadri = False

            If cbQuadro.DataSource.Rows.Count = 0 Then
                oCleSpes.bInquNoUlterioriQuadri = True
                cmdAnnulla_Click(Me, Nothing)
                Exit Sub
            End If


            ' Set before the user acts, so closing by any route other than OK reads as cancelled;
            ' cmdOk_Click clears it.
            oCleSpes.bInquAnnullato = True

            Call GctlSetRoules()

        Catch sysEx As Exception
            Dim strErr As String = GestError(sysEx, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub FRMEFINQU_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Try
            Select Case e.KeyCode
                Case Keys.Enter
                    ' Enter is consumed and acts as OK, confirming whatever the combo currently
                    ' shows.
                    e.Handled = True
                    Call cmdOk_Click(Me, Nothing)
            End Select

        Catch sysEx As Exception
            Dim strErr As String = GestError(sysEx, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            ValidaLastControl()
            ' The stored value is a cod entry, for example "FR". The flag is cleared only after
            ' the code is stored, and the form then closes.
            oCleSpes.strInquQuadro = cbQuadro.SelectedValue
            oCleSpes.bInquAnnullato = False
            Me.Close()

        Catch sysEx As Exception
            Dim strErr As String = GestError(sysEx, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            ' Cancel only closes the form; the caller reads the outcome from the flags set in
            ' Load.
            Me.Close()

        Catch sysEx As Exception
            Dim strErr As String = GestError(sysEx, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class

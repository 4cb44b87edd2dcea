' Collects the settings for a new data extraction (number, description, year, communication type,
' protocols, which data sets to include and extraction options) and hands them to the CLEEFSPES
' object supplied through InitEntity. Init and then InitEntity must run before the form loads,
' because the Load handler reads module flags and the proposed number from that object. The
' check-box and combo handlers keep the choices consistent with each other while the user edits.
' CheckSelection enforces the year, protocol and month rules, and cmdOk_Click copies the values
' into the object's Nusp fields. bNuspAnnullato is set True on load and cleared only after a
' confirmed OK, so the caller can tell a completed entry from a cancelled one.
Option Strict Off
Option Explicit On
Imports NTSEvent
Imports SytaVan.CLN__STD


Partial Public Class FRMEFNUSP
    Inherits FRM__CHIL

    '****************************************
    '* Dichiarazione variabili
    '****************************************

    Public oCallParams As CLE__CLDP
    ''' <summary>
    ''' Shared object this form exchanges data with. The form reads its module flags (bModuloSP,
    ''' bModuloBL), the proposed number and the numbering message from it, and writes every Nusp
    ''' result into it. It is assigned only by InitEntity.
    ''' </summary>
    Public oCleSpes As CLEEFSPES


    ''' <summary>
    ''' Stores the menu, application and call parameters, picks the company, then builds the
    ''' designer controls. It runs before InitEntity and before Load, because oApp and oMenu are
    ''' used by every later handler.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, _
                         Optional ByVal Ditta As String = "", _
                         Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

        'Passo le variabili gobali
        oMenu = Menu
        ' oApp comes from the menu, so Menu must not be Nothing here or the next line fails.
        oApp = oMenu.App

        oCallParams = Param

        'Setta la ditta corrente
        If Ditta <> "" Then
            ' An explicit company argument takes precedence. An empty string falls back to the
            ' application's current company.
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        ' CASO DI USCITA ED ACCESSO DA MENU PRINCIPALE
        GctlTipoDoc = ""

        InitializeComponent()

        '//****************************************************************************
        'la dimensione minima del form dovrà essere quella impostat in fase di design
        '//****************************************************************************
        Me.MinimumSize = Me.Size

        ' No path in this function returns False. Errors inside it propagate to the caller
        ' instead.
        Return True
    End Function

    ''' <summary>
    ''' Fills the four combo boxes from in-memory DataTables and then configures each control. The
    ''' whole body is wrapped in InitControlsBeginEndInit(Me, False/True), and any exception goes to
    ''' GestError, so the closing call still runs.
    ''' </summary>
    Public Overridable Sub InitControls()
        Dim sMessage As String


        ' Opening bracket of the init pair. The matching call with True comes after the Try block,
        ' so it is reached even when an error is caught.
        InitControlsBeginEndInit(Me, False)

        'Inizializzazione dei COMBO BOX
        Dim dttMeseBL As New DataTable
        ' Each combo gets its own DataTable, so the three month lists can carry different code
        ' sets without sharing rows.
        Dim dttMese As New DataTable
        Dim dttMeseAnnullamento As New DataTable
        Dim dttTipocom As New DataTable
        Try
            dttMese.Columns.Add("cod", GetType(System.Int32))
            dttMese.Columns.Add("val", GetType(System.String))

            ' Plain month list with codes 1 to 12. It backs cbMese, whose value is the month sent
            ' as nNuspMeseSE when the San Marino box is checked.
            dttMese.Rows.Add(New Object() {1, "Gennaio"})
            dttMese.Rows.Add(New Object() {2, "Febbraio"})
            dttMese.Rows.Add(New Object() {3, "Marzo"})
            dttMese.Rows.Add(New Object() {4, "Aprile"})
            dttMese.Rows.Add(New Object() {5, "Maggio"})
            dttMese.Rows.Add(New Object() {6, "Giugno"})
            dttMese.Rows.Add(New Object() {7, "Luglio"})
            dttMese.Rows.Add(New Object() {8, "Agosto"})
            dttMese.Rows.Add(New Object() {9, "Settembre"})
            dttMese.Rows.Add(New Object() {10, "Ottobre"})
            dttMese.Rows.Add(New Object() {11, "Novembre"})
            dttMese.Rows.Add(New Object() {12, "Dicembre"})

            Me.cbMese.DataSource = dttMese
            Me.cbMese.ValueMember = "cod"
            Me.cbMese.DisplayMember = "val"

            dttMeseBL.Columns.Add("cod", GetType(System.Int32))
            dttMeseBL.Columns.Add("val", GetType(System.String))

            dttMeseBL.Rows.Add(New Object() {1, "Gennaio"})
            dttMeseBL.Rows.Add(New Object() {2, "Febbraio"})
            dttMeseBL.Rows.Add(New Object() {3, "Marzo"})
            dttMeseBL.Rows.Add(New Object() {4, "Aprile"})
            dttMeseBL.Rows.Add(New Object() {5, "Maggio"})
            dttMeseBL.Rows.Add(New Object() {6, "Giugno"})
            dttMeseBL.Rows.Add(New Object() {7, "Luglio"})
            dttMeseBL.Rows.Add(New Object() {8, "Agosto"})
            dttMeseBL.Rows.Add(New Object() {9, "Settembre"})
            dttMeseBL.Rows.Add(New Object() {10, "Ottobre"})
            dttMeseBL.Rows.Add(New Object() {11, "Novembre"})
            dttMeseBL.Rows.Add(New Object() {12, "Dicembre"})
            ' Codes 13 to 16 stand for quarters. Handlers and CheckSelection map each one to the
            ' last month of its quarter, for example 14 to 6.
            dttMeseBL.Rows.Add(New Object() {13, "Gennaio-Febbraio-Marzo"})
            dttMeseBL.Rows.Add(New Object() {14, "Aprile-Maggio-Giugno"})
            dttMeseBL.Rows.Add(New Object() {15, "Luglio-Agosto-Settembre"})
            dttMeseBL.Rows.Add(New Object() {16, "Ottobre-Novembre-Dicembre"})

            Me.cbMeseBL.DataSource = dttMeseBL
            Me.cbMeseBL.ValueMember = "cod"
            Me.cbMeseBL.DisplayMember = "val"

            dttMeseAnnullamento.Columns.Add("cod", GetType(System.Int32))
            dttMeseAnnullamento.Columns.Add("val", GetType(System.String))

            ' Code 0 is an extra "not defined" entry. cbTipocom_SelectedIndexChanged resets to it
            ' for every type except annulment, so cmdOk normally sends 0 unless the type is "A".
            dttMeseAnnullamento.Rows.Add(New Object() {0, "(Non definito)"})
            dttMeseAnnullamento.Rows.Add(New Object() {1, "Gennaio"})
            dttMeseAnnullamento.Rows.Add(New Object() {2, "Febbraio"})
            dttMeseAnnullamento.Rows.Add(New Object() {3, "Marzo"})
            dttMeseAnnullamento.Rows.Add(New Object() {4, "Aprile"})
            dttMeseAnnullamento.Rows.Add(New Object() {5, "Maggio"})
            dttMeseAnnullamento.Rows.Add(New Object() {6, "Giugno"})
            dttMeseAnnullamento.Rows.Add(New Object() {7, "Luglio"})
            dttMeseAnnullamento.Rows.Add(New Object() {8, "Agosto"})
            dttMeseAnnullamento.Rows.Add(New Object() {9, "Settembre"})
            dttMeseAnnullamento.Rows.Add(New Object() {10, "Ottobre"})
            dttMeseAnnullamento.Rows.Add(New Object() {11, "Novembre"})
            dttMeseAnnullamento.Rows.Add(New Object() {12, "Dicembre"})
            dttMeseAnnullamento.Rows.Add(New Object() {13, "Gennaio-Febbraio-Marzo"})
            dttMeseAnnullamento.Rows.Add(New Object() {14, "Aprile-Maggio-Giugno"})
            dttMeseAnnullamento.Rows.Add(New Object() {15, "Luglio-Agosto-Settembre"})
            dttMeseAnnullamento.Rows.Add(New Object() {16, "Ottobre-Novembre-Dicembre"})

            Me.cbMeseAnnullamento.DataSource = dttMeseAnnullamento
            Me.cbMeseAnnullamento.ValueMember = "cod"
            Me.cbMeseAnnullamento.DisplayMember = "val"

            dttTipocom.Columns.Add("cod", GetType(System.String))
            dttTipocom.Columns.Add("val", GetType(System.String))

            ' The string codes O, S and A are the values compared throughout the form and passed
            ' unchanged as strNuspTipocom.
            dttTipocom.Rows.Add(New Object() {"O", "Ordinaria"})
            dttTipocom.Rows.Add(New Object() {"S", "Sostitutiva"})
            dttTipocom.Rows.Add(New Object() {"A", "Annullamento"})

            Me.cbTipocom.DataSource = dttTipocom
            Me.cbTipocom.ValueMember = "cod"
            Me.cbTipocom.DisplayMember = "val"

            'N° Elaborazione
            Me.edIdelab.NTSSetParam(oMenu, oApp.Tr(Me, 130233810750358708, "N° elaborazione"), "0", 9, 0, 999999999)
            ' DESCRIZINE
            Me.edDescriz.NTSSetParam(oMenu, oApp.Tr(Me, 128230023057467900, "Descrizione"), 255, True)

            ' ANNO
            Me.edAnno.NTSSetParam(oMenu, oApp.Tr(Me, 130233801235051928, "Anno"), "0", 4, 0, 2099)
            ' TIPO DI COMUNICAZIONE

            Me.cbTipocom.NTSSetParam(oApp.Tr(Me, 130233769768285294, "TIPO DI COMUNICAZIONE"))

            ' PROTCOM
            Me.edProtcom.NTSSetParam(oMenu, oApp.Tr(Me, 130233810766931610, "Protocollo comunicazione da sostituire/annullare"), 17, False)

            ' PROTDOC
            Me.edProtdoc.NTSSetParam(oMenu, oApp.Tr(Me, 130233770464845244, "Protocollo del documento da sostituire/annullare"), "0", 6, 0, 999999)

            ' MESE ANNULLAMENTO
            Me.cbMeseAnnullamento.NTSSetParam(oApp.Tr(Me, 130275324336398345, "Mese annullamento"))
            ' SPESOMETRO
            Me.ckSpesometro.NTSSetParam(oMenu, oApp.Tr(Me, 130233772872838098, "SPESOMETRO"), "S", "N")

            ' FORMATO A
            Me.opFormatoA.NTSSetParam(oMenu, oApp.Tr(Me, 130233771659236810, "Dati aggregati"), "S")

            ' FORMATO B
            Me.opFormatoB.NTSSetParam(oMenu, oApp.Tr(Me, 130233771834116572, "Dati analitici"), "S")
            ' BLACK LIST

            Me.ckBlackList.NTSSetParam(oMenu, oApp.Tr(Me, 130233772888776210, "BLACK LIST"), "S", "N")

            ' MESE/TRIMESTRE BLACK LIST
            Me.cbMeseBL.NTSSetParam(oApp.Tr(Me, 130235346918230952, "Mese/Trimestre"))
            ' ACQUISTI SAN MARINO
            Me.ckAcquistiRSM.NTSSetParam(oMenu, oApp.Tr(Me, 130233773000450420, "ACQUISTI SAN MARINO"), "S", "N")

            ' MESE DA COMUN.
            Me.cbMese.NTSSetParam(oApp.Tr(Me, 128230023057624073, "Mese"))
            ' USA ARROTONDAMENTI PER DIFETTO
            Me.ckArrotondamentiDifetto.NTSSetParam(oMenu, oApp.Tr(Me, 130233773126099776, "Usa arrotondamenti per difetto (troncamento) "), "S", "N")

            'OPZIONE ESTRAZIONI
            Me.opUsa0.NTSSetParam(oMenu, oApp.Tr(Me, 130233774743486100, "Usa le impostazioni della tabella dei codici &Iva (colonne 'Tipo Iva' e 'Esente pro-rata')"), "S")
            Me.opUsa1.NTSSetParam(oMenu, oApp.Tr(Me, 130233774760986772, "Usa le impostazioni della tabella dei codici Iva (colonna 'Elenchi Iva')"), "S")

            ' Script hook runs last, after every control has its parameters, so a script sees a
            ' fully configured form.
            NTSScriptExec("InitControls", Me, Nothing)

        Catch ex As Exception
            ' Errors are reported and swallowed, so the form still opens with whatever controls
            ' were configured before the failure.
            sMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        InitControlsBeginEndInit(Me, True)
    End Sub

    ''' <summary>
    ''' Must be called before the form loads. Load and all later handlers dereference oCleSpes, and
    ''' each call adds one more RemoteEvent subscription.
    ''' </summary>
    Public Overridable Sub InitEntity(ByRef cleSpes As CLEEFSPES)
        oCleSpes = cleSpes
        AddHandler oCleSpes.RemoteEvent, AddressOf Me.GestisciEventiEntity
    End Sub

    ''' <summary>
    ''' Sets defaults and applies the module restrictions once the form is shown. The order matters:
    ''' InitControls must fill the combos before any SelectedValue is assigned below.
    ''' </summary>
    Public Overridable Sub FRMEFDATI_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim sMessage As String

        Try
            InitControls()

            ' Marks the entry as cancelled until cmdOk_Click clears the flag. Closing by any other
            ' route therefore leaves it True.
            oCleSpes.bNuspAnnullato = True

            ' Spesometro module without the black-list module: the black-list box is disabled. The
            ' same three checks are repeated in cbTipocom_SelectedIndexChanged so they still hold
            ' after switching the type away from annulment.
            If oCleSpes.bModuloSP And Not oCleSpes.bModuloBL Then
                Me.ckBlackList.Enabled = False
            End If
            ' Black-list module without the Spesometro module: both Spesometro and San Marino
            ' purchases are disabled.
            If Not oCleSpes.bModuloSP And oCleSpes.bModuloBL Then
                Me.ckSpesometro.Enabled = False
                Me.ckAcquistiRSM.Enabled = False
            End If
            ' The tourism box is tied to the Spesometro module alone.
            If Not oCleSpes.bModuloSP Then
                ckTurismo.Enabled = False
            End If

            ' When the object proposes a progressive, its number is shown as the default, and any
            ' numbering note it prepared is displayed once.
            If oCleSpes.ProponiProgressivo Then
                Me.edIdelab.Text = NTSCStr(oCleSpes.lIdelab)
                If Me.oCleSpes.strMessageNumerazione.Trim <> "" Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130233781604022972, Me.oCleSpes.strMessageNumerazione))
                End If
            End If

            ' Default year is 2015, which is above every "< 2015" branch. With this default the
            ' black-list month stays hidden and nNuspMeseBL is sent as 0.
            Me.edAnno.Text = "2015"
            ' Ordinary is the default type. cbTipocom_SelectedIndexChanged handles "O" by zeroing
            ' and disabling both protocol fields.
            Me.cbTipocom.SelectedValue = "O"

            ' Without the black-list module the month/quarter combo is hidden regardless of the
            ' year.
            If Not oCleSpes.bModuloBL Then
                Me.cbMeseBL.Visible = False
            End If

            GctlSetRoules()

        Catch ex As Exception
            sMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Normalises the protocol text after editing. Non-numeric input and negative values are each
    ''' reported and replaced with "0", which CheckSelection later rejects for the S and A types.
    ''' </summary>
    Public Overridable Sub edProtcom_Validated(ByVal sender As Object, ByVal e As System.EventArgs) Handles edProtcom.Validated
        Dim sMessage As String

        Try
            If Not IsNumeric(edProtcom.Text) Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130287406678467659, "Attenzione!" & vbCrLf & _
                                        "Il valore inserito in '" & edProtcom.Text & "'," & vbCrLf & _
                                        "deve essere numerico."))
                edProtcom.Text = "0"
                Exit Sub

            End If

            ' Only the lower bound is tested here.
            If NTSCDec(Me.edProtcom.Text) < 0 Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130287407786195741, "Attenzione!" & vbCrLf & _
                                        "Il valore inserito in '" & edProtcom.Text & "'," & vbCrLf & _
                                        "deve essere compreso fra 0 e 99999999999999999."))

                edProtcom.Text = "0"

                Exit Sub
            End If
        Catch ex As Exception
            sMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Shows or hides the black-list month/quarter choice by year. For example, 2014 passes
    ''' cbMeseBL to GctlSetVisEnab, while 2015 or later hides it.
    ''' </summary>
    Public Overridable Sub edAnno_ValidatedAndChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edAnno.ValidatedAndChanged
        Dim sMessage As String

        Try
            ' Flushes pending validation of the last edited control before the year is read.
            ValidaLastControl()

            If NTSCInt(Me.edAnno.Text) < 2015 Then
                GctlSetVisEnab(Me.cbMeseBL, True)

                ' Before 2015, Spesometro and black list may not both be checked. Here the black
                ' list is the one dropped.
                If Me.ckSpesometro.Checked And Me.ckBlackList.Checked Then
                    Me.ckBlackList.Checked = False
                End If
            Else
                cbMeseBL.Visible = False
            End If
        Catch ex As Exception
            sMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Enables or disables fields according to the communication type. The first block handles the
    ''' protocols, the second handles the data-set options.
    ''' </summary>
    Public Overridable Sub cbTipocom_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTipocom.SelectedIndexChanged
        Dim sMessage As String
        Dim strTipo As String

        Try
            strTipo = Me.cbTipocom.SelectedValue
            ' Ordinary communications replace nothing, so both protocols are zeroed. This matches
            ' CheckSelection, which requires non-zero protocols only when the type is not "O".
            If strTipo = "O" Then
                Me.edProtcom.Text = "0"
                edProtdoc.Text = "0"
                edProtcom.Enabled = False
                edProtdoc.Enabled = False
            Else
                ' Substitution and annulment need the protocols, and focus moves to the first one
                ' so the user fills it next.
                GctlSetVisEnab(edProtcom, False)
                GctlSetVisEnab(edProtdoc, False)
                edProtcom.Focus()
            End If

            strTipo = Me.cbTipocom.SelectedValue
            ' Annulment: every data-set box is cleared and locked, which is why CheckSelection
            ' skips the "select at least one" check for type "A". Unchecking each box also runs
            ' that box's CheckedChanged handler.
            If strTipo = "A" Then
                Me.ckSpesometro.Checked = False
                Me.ckBlackList.Checked = False
                Me.ckAcquistiRSM.Checked = False
                Me.ckTurismo.Checked = False

                Me.ckSpesometro.Enabled = False
                Me.ckBlackList.Enabled = False
                Me.ckAcquistiRSM.Enabled = False
                Me.ckTurismo.Enabled = False
                Me.ckArrotondamentiDifetto.Enabled = False
                Me.opUsa0.Enabled = False
                Me.opUsa1.Enabled = False
                Me.lbUsa1.Enabled = False

                ' For annulment, cbMeseAnnullamento is passed to GctlSetVisEnab twice, first with
                ' False and then with True.
                GctlSetVisEnab(Me.cbMeseAnnullamento, False)
                GctlSetVisEnab(Me.cbMeseAnnullamento, True)
            Else
                GctlSetVisEnab(Me.ckSpesometro, False)
                GctlSetVisEnab(Me.ckBlackList, False)
                GctlSetVisEnab(Me.ckAcquistiRSM, False)
                GctlSetVisEnab(Me.ckTurismo, False)

                ' The module restrictions from Load are re-applied after the boxes are re-enabled,
                ' so leaving "A" cannot unlock an option the licence excludes.
                If oCleSpes.bModuloSP And Not oCleSpes.bModuloBL Then
                    Me.ckBlackList.Enabled = False
                End If
                If Not oCleSpes.bModuloSP And oCleSpes.bModuloBL Then
                    Me.ckSpesometro.Enabled = False
                    Me.ckAcquistiRSM.Enabled = False
                End If
                If Not oCleSpes.bModuloSP Then
                    Me.ckTurismo.Enabled = False
                End If

                GctlSetVisEnab(Me.ckArrotondamentiDifetto, False)
                GctlSetVisEnab(Me.opUsa0, False)
                GctlSetVisEnab(Me.opUsa1, False)
                GctlSetVisEnab(Me.lbUsa1, False)

                ' Outside annulment the annulment month is reset to code 0, so cmdOk sends
                ' nNuspMeseAnnullamento = 0.
                cbMeseAnnullamento.SelectedValue = "0"
                cbMeseAnnullamento.Enabled = False
                cbMeseAnnullamento.Visible = False
            End If

        Catch ex As Exception
            sMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the San Marino month aligned with the chosen black-list period. Months 1 to 12 are
    ''' copied as-is, and quarters map to their closing month, for example 15 gives 9.
    ''' </summary>
    Public Overridable Sub cbMeseBL_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbMeseBL.SelectedIndexChanged
        Dim sMessage As String
        Try
            ' Nothing to align unless the black list is selected.
            If Not Me.ckBlackList.Checked Then Exit Sub

            If Me.ckAcquistiRSM.Checked And oCleSpes.bModuloBL Then
                ' Values outside 1 to 16 match no case and leave cbMese unchanged.
                Select Case NTSCInt(Me.cbMeseBL.SelectedValue)
                    Case 1 To 12
                        Me.cbMese.SelectedValue = Me.cbMeseBL.SelectedValue
                    Case 13
                        Me.cbMese.SelectedValue = "3" 'Mese
                    Case 14
                        Me.cbMese.SelectedValue = "6" 'Mese
                    Case 15
                        Me.cbMese.SelectedValue = "9" 'Mese
                    Case 16
                        Me.cbMese.SelectedValue = "12" 'Mese
                End Select
            End If

        Catch ex As Exception
            sMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Checking Spesometro enables the aggregate/analytic format choice and clears options that
    ''' conflict with it. Unchecking falls back to the aggregate format with both options locked.
    ''' </summary>
    Public Overridable Sub ckSpesometro_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckSpesometro.CheckedChanged
        Dim sMessage As String
        Try
            If Me.ckSpesometro.Checked Then
                GctlSetVisEnab(Me.opFormatoA, False)
                GctlSetVisEnab(Me.opFormatoB, False)
                GctlSetVisEnab(Me.opUsa1, False)
                GctlSetVisEnab(Me.lbUsa1, False)

                ' Focus goes to the format choice, which is the next decision once Spesometro is
                ' on.
                Me.opFormatoA.Focus()

                ' Same pre-2015 exclusion as in edAnno_ValidatedAndChanged, seen from the
                ' Spesometro side.
                If NTSCInt(Me.edAnno.Text) < 2015 And Me.ckBlackList.Checked Then
                    Me.ckBlackList.Checked = False
                End If

                If Me.ckAcquistiRSM.Checked Then
                    Me.ckAcquistiRSM.Checked = False
                End If
            Else
                ' With Spesometro off the format is forced to "A". cmdOk can still turn it into
                ' "B" through the tourism-only or San Marino rules.
                Me.opFormatoA.Checked = True
                Me.opFormatoA.Enabled = False
                Me.opFormatoB.Enabled = False
            End If
        Catch ex As Exception
            sMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Tourism and San Marino purchases exclude each other. Checking tourism unchecks San Marino,
    ''' which runs ckAcquistiRSM_CheckedChanged and resets the month combo.
    ''' </summary>
    Public Overridable Sub ckTurismo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckTurismo.CheckedChanged

        Try

            If Me.ckTurismo.Checked Then
                If Me.ckAcquistiRSM.Checked Then
                    Me.ckAcquistiRSM.Checked = False
                End If
            End If
        Catch ex As Exception
            Dim sMessage As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


    ''' <summary>
    ''' Keeps the black-list period and the related options consistent. Unchecking resets the period
    ''' to 1 and disables it. Checking before 2015 opens the period choice and clears conflicting
    ''' options.
    ''' </summary>
    Public Overridable Sub ckBlackList_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckBlackList.CheckedChanged
        Dim sMessage As String
        Try
            If Not Me.ckBlackList.Checked Then
                ' Reset to month 1 so a stale period is never left behind. cmdOk sends 0 anyway
                ' when the box is unchecked.
                Me.cbMeseBL.SelectedValue = "1"
                Me.cbMeseBL.Enabled = False
                If Not Me.ckAcquistiRSM.Checked Then
                    GctlSetVisEnab(Me.opUsa1, False)
                    GctlSetVisEnab(Me.lbUsa1, False)
                End If
            Else
                ' Before 2015 the period must be chosen. From 2015 the period combo is hidden, and
                ' cmdOk forces nNuspMeseBL to 0.
                If NTSCInt(Me.edAnno.Text) < 2015 Then
                    GctlSetVisEnab(Me.cbMeseBL, True)
                    GctlSetVisEnab(Me.cbMeseBL, False)
                    Me.cbMeseBL.SelectedValue = "1"
                    ' When San Marino purchases are also active, their month follows the reset
                    ' black-list month so the two start equal, as CheckSelection requires.
                    If Me.ckAcquistiRSM.Checked And Me.cbMese.Enabled Then
                        Me.cbMese.SelectedValue = "1"
                    End If
                    Me.cbMeseBL.Focus()
                Else
                    If Me.cbMeseBL.Visible Then
                        cbMeseBL.Visible = False
                    End If
                End If

                ' Before 2015 the black list and Spesometro cannot be combined. Unchecking
                ' Spesometro runs its handler, which locks the format to "A".
                If NTSCInt(Me.edAnno.Text) < 2015 And Me.ckSpesometro.Checked Then
                    Me.ckSpesometro.Checked = False
                End If

                ' Black list and San Marino purchases exclude each other regardless of year.
                If Me.ckAcquistiRSM.Checked Then
                    Me.ckAcquistiRSM.Checked = False
                End If

                ' Before 2015 the black list uses the first extraction option only, so the second
                ' is locked.
                If NTSCInt(Me.edAnno.Text) < 2015 Then
                    Me.opUsa0.Checked = True
                    Me.opUsa1.Enabled = False
                    Me.lbUsa1.Enabled = False
                End If
            End If
        Catch ex As Exception
            sMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Handles the San Marino purchases box. Unchecking resets and locks its month. Checking
    ''' unlocks the month, seeds it from the black-list period, clears the other data sets and
    ''' forces the first extraction option.
    ''' </summary>
    Public Overridable Sub ckAcquistiRSM_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ckAcquistiRSM.CheckedChanged
        Dim sMessage As String
        Try
            If Not Me.ckAcquistiRSM.Checked Then
                ' cbMese goes back to January and is disabled. cmdOk sends nNuspMeseSE = 0 while
                ' this box is unchecked.
                Me.cbMese.SelectedValue = "1"
                Me.cbMese.Enabled = False

                ' The opUsa1/lbUsa1 pair is passed to GctlSetVisEnab only from 2015 on. Before
                ' 2015 they stay as other handlers left them.
                If NTSCInt(Me.edAnno.Text) >= 2015 Then
                    GctlSetVisEnab(Me.opUsa1, False)
                    GctlSetVisEnab(Me.lbUsa1, False)
                End If
            Else
                ' Seeding happens only when the month was locked, so a month the user already
                ' chose is kept.
                If Not Me.cbMese.Enabled Then
                    GctlSetVisEnab(Me.cbMese, False)
                    If Me.cbMeseBL.Enabled Then
                        ' Uses the same mapping as cbMeseBL_SelectedIndexChanged. For example,
                        ' quarter code 16 seeds December ("12").
                        Select Case NTSCInt(Me.cbMeseBL.SelectedValue)
                            Case 1 To 12
                                Me.cbMese.SelectedValue = Me.cbMeseBL.SelectedValue
                            Case 13
                                Me.cbMese.SelectedValue = "3" 'Mese
                            Case 14
                                Me.cbMese.SelectedValue = "6" 'Mese
                            Case 15
                                Me.cbMese.SelectedValue = "9" 'Mese
                            Case 16
                                Me.cbMese.SelectedValue = "12" 'Mese
                        End Select
                    Else
                        ' With no active black-list period, the month starts at January.
                        Me.cbMese.SelectedValue = "1" 'Mese
                    End If
                    Me.cbMese.Focus()
                End If

                ' Spesometro, tourism and black list are cleared. Each change runs that box's own
                ' CheckedChanged handler before the next line.
                If Me.ckSpesometro.Checked Then
                    Me.ckSpesometro.Checked = False
                End If

                If Me.ckTurismo.Checked Then
                    Me.ckTurismo.Checked = False
                End If

                If Me.ckBlackList.Checked Then
                    Me.ckBlackList.Checked = False
                End If

                ' San Marino purchases use the first extraction option, and the second is locked.
                Me.opUsa0.Checked = True
                Me.opUsa1.Enabled = False
                Me.lbUsa1.Enabled = False
            End If
        Catch ex As Exception
            sMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Confirms the entry: validates, asks for confirmation by type, copies every value into
    ''' oCleSpes, then clears bNuspAnnullato and closes. Any early Exit Sub leaves the form open and
    ''' the flag True.
    ''' </summary>
    Public Overridable Sub cmdOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim sMessage As String

        Try
            ' Runs pending validation first so CheckSelection and the assignments below read
            ' committed values.
            ValidaLastControl()

            ' CheckSelection reports its own message and moves focus. A False result simply stops
            ' here.
            If Not CheckSelection() Then Exit Sub

            Dim strTipocom As String

            ' A type outside O, S and A matches no case and proceeds without a confirmation
            ' prompt.
            strTipocom = NTSCStr(Me.cbTipocom.SelectedValue)
            Select Case strTipocom
                Case "O"
                    If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 130233806377114610, "Confermare l'operazione di una nuova estrazione 'Ordinaria' con i dati impostati?")) = DialogResult.No Then
                        Exit Sub
                    End If
                Case "S"
                    If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 130251926650642446, "Confermare l'operazione di 'Sostituzione' con i dati impostati?")) = DialogResult.No Then
                        Exit Sub
                    End If
                Case "A"
                    If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 130251925947455031, "Confermare l'operazione di 'Annullamento' con i dati impostati?")) = DialogResult.No Then
                        Exit Sub
                    End If
            End Select


            oCleSpes.lNuspIdelab = NTSCInt(Me.edIdelab.Text)

            oCleSpes.strNuspDescriz = Me.edDescriz.Text

            oCleSpes.nNuspAnno = NTSCInt(Me.edAnno.Text)

            ' The period is sent only when the black list is checked. For example, checked with
            ' quarter code 14 and year 2014 gives 14, and unchecked gives 0.
            oCleSpes.nNuspMeseBL = NTSCInt(IIf(Me.ckBlackList.Checked, Me.cbMeseBL.SelectedValue, "0"))

            ' From 2015 on the black-list period is always sent as 0, even when the box is
            ' checked.
            If NTSCInt(Me.edAnno.Text) >= 2015 Then oCleSpes.nNuspMeseBL = 0

            ' San Marino month is sent only when that box is checked, otherwise 0.
            oCleSpes.nNuspMeseSE = NTSCInt(IIf(Me.ckAcquistiRSM.Checked, Me.cbMese.SelectedValue, "0"))
            ' Sent for every type. For types other than "A" it holds code 0 after
            ' cbTipocom_SelectedIndexChanged reset it.
            oCleSpes.nNuspMeseAnnullamento = NTSCInt(Me.cbMeseAnnullamento.SelectedValue)

            oCleSpes.strNuspTipocom = Me.cbTipocom.SelectedValue

            oCleSpes.strNuspProtcom = Me.edProtcom.Text

            oCleSpes.lNuspProtdoc = NTSCInt(Me.edProtdoc.Text)

            oCleSpes.bNuspSpesometro = Me.ckSpesometro.Checked

            oCleSpes.bNuspTurismo = Me.ckTurismo.Checked

            ' Tourism alone (no Spesometro, black list or San Marino, and the tourism box enabled,
            ' visible and checked) forces the analytic format "B" whatever option is selected.
            If Not Me.ckSpesometro.Checked And Not Me.ckBlackList.Checked And Not Me.ckAcquistiRSM.Checked And _
                Me.ckTurismo.Enabled And Me.ckTurismo.Visible And Me.ckTurismo.Checked Then

                oCleSpes.strNuspFormato = "B"

            Else

                ' Otherwise the format follows the option pair: "A" if opFormatoA is checked, "B"
                ' in every other case.
                oCleSpes.strNuspFormato = IIf(Me.opFormatoA.Checked, "A", "B").ToString

            End If

            ' Ha effetto solo per il casella SPESOMETRO/ACQUISTI SAN MARINO
            If Me.ckAcquistiRSM.Checked = True Then
                ' Applied after the two branches above, so San Marino purchases override any
                ' earlier choice with "B".
                oCleSpes.strNuspFormato = "B"
            End If

            oCleSpes.bNuspBlackList = Me.ckBlackList.Checked

            ' Ha effetto solo per il casella SPESOMETRO
            oCleSpes.bNuspAcquistiRSM = Me.ckAcquistiRSM.Checked

            ' Ha effetto solo per il SPESOMETRO/BLACK LIST/ACQUISTI RSM
            oCleSpes.bNuspArrotondamentoDifetto = Me.ckArrotondamentiDifetto.Checked

            ' Maps the option pair to the extraction enum: opUsa0 gives ANNO, anything else gives
            ' ELENCHI.
            oCleSpes.nNuspUsa = NTSCInt(IIf(Me.opUsa0.Checked, CLU__SPES.EnOpzEstr.ANNO, CLU__SPES.EnOpzEstr.ELENCHI))

            oCleSpes.bNuspVenditeRSM = Me.ckVenditeRSM.Checked

            ' Cleared only here, after every value is stored, so the caller sees False only for a
            ' confirmed, complete entry.
            oCleSpes.bNuspAnnullato = False

            ' The form closes itself. An exception before this point leaves it open with the flag
            ' still True.
            Me.Close()

        Catch ex As Exception
            sMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without writing to oCleSpes, so bNuspAnnullato keeps the True set in Load.
    ''' </summary>
    Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            Me.Close()

        Catch ex As Exception
            Dim sMessage As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Checks the entry in a fixed order and stops at the first failure: description, year, year
    ''' range by data set, protocols, at least one data set, then month agreement. Each failure
    ''' shows a message, moves focus and returns False. An exception also yields False, since the
    ''' result is never assigned on that path.
    ''' </summary>
    Public Overridable Function CheckSelection() As Boolean
        Dim sMessage As String
        Dim strMsg As String = ""

        Try
            ' An empty description is allowed only if the user confirms. The default button is No.
            If Me.edDescriz.Text.Trim = "" Then
                If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 129355247849316139, "Attenzione!" & vbCrLf & "Non è stata indicata la descrizione." & vbCrLf & "Confermare ugualmente?")) = DialogResult.No Then
                    Me.edDescriz.Focus()
                    CheckSelection = False
                    Exit Function
                End If
            End If

            ' A year that converts to 0 is rejected before the range checks below.
            If NTSCInt(Me.edAnno.Text) = 0 Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130233801788823192, "Attenzione!" & vbCrLf & "Indicare un anno valido (compreso fra 1900 e 2099)."))
                Me.ckSpesometro.Focus()
                CheckSelection = False
                Exit Function
            End If

            ' The accepted years depend on the data set. San Marino purchases without Spesometro
            ' accept 2012 to 2016, while every other combination accepts 2012 to 2015. For
            ' example, 2016 passes only in that first case.
            If Not Me.ckSpesometro.Checked Then
                If Me.ckAcquistiRSM.Checked Then
                    Select Case NTSCInt(Me.edAnno.Text)
                        ' Empty case: a year in range falls through without action.
                        Case 2012 To 2016
                        Case Else
                            oApp.MsgBoxInfo(oApp.Tr(Me, 130679454317602811, "Attenzione!" & vbCrLf & _
                                "L'anno può essere compreso nei seguenti valori:" & vbCrLf & " . 2012" _
                                    & vbCrLf & " . 2013" _
                                    & vbCrLf & " . 2014" _
                                    & vbCrLf & " . 2015" _
                                    & vbCrLf & " . 2016"))
                            Me.ckSpesometro.Focus()
                            CheckSelection = False
                            Exit Function
                    End Select
                Else
                    Select Case NTSCInt(Me.edAnno.Text)
                        Case 2012 To 2015
                        Case Else
                            oApp.MsgBoxInfo(oApp.Tr(Me, 130270812784950540, "Attenzione!" & vbCrLf & _
                                "L'anno può essere compreso nei seguenti valori:" & vbCrLf & " . 2012" _
                                    & vbCrLf & " . 2013" _
                                    & vbCrLf & " . 2014" _
                                    & vbCrLf & " . 2015"))
                            Me.ckSpesometro.Focus()
                            CheckSelection = False
                            Exit Function
                    End Select
                End If
            ElseIf Me.ckSpesometro.Checked Then
                Select Case NTSCInt(Me.edAnno.Text)
                    Case 2012 To 2015
                    Case Else
                        oApp.MsgBoxInfo(oApp.Tr(Me, 130270812261126146, "Attenzione!" & vbCrLf & _
                            "Se selezionato '|" & Me.ckSpesometro.Text & "|', l'anno può essere compreso nei seguenti valori:" & vbCrLf & " . 2012" _
                                & vbCrLf & " . 2013" _
                                & vbCrLf & " . 2014" _
                                & vbCrLf & " . 2015"))
                        Me.ckSpesometro.Focus()
                        CheckSelection = False
                        Exit Function
                End Select
            End If

            ' Substitution and annulment must reference an earlier communication, so both
            ' protocols must be non-zero.
            If Me.cbTipocom.SelectedValue <> "O" Then
                If NTSCDec(Me.edProtcom.Text) = 0 Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130233805126109542, "Attenzione!" & vbCrLf & "Indicare un |" & Me.lbProtcom.Text & "| valido."))
                    Me.edProtcom.Focus()
                    CheckSelection = False
                    Exit Function
                End If
                If NTSCInt(Me.edProtdoc.Text) = 0 Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130233805628208900, "Attenzione!" & vbCrLf & "Indicare un |" & Me.lbProtdoc.Text & "| valido."))
                    Me.edProtdoc.Focus()
                    CheckSelection = False
                    Exit Function
                End If
            End If

            ' Except for annulment, at least one data set must be selected. The message lists only
            ' boxes that are enabled and unchecked, so options locked by module or year are not
            ' suggested.
            If (Me.cbTipocom.SelectedValue <> "A") And (Not Me.ckSpesometro.Checked) And (Not Me.ckTurismo.Checked) And (Not Me.ckBlackList.Checked) _
            And (Not Me.ckAcquistiRSM.Checked) Then
                strMsg = oApp.Tr(Me, 130247418356974701, "ATTENZIONE!" & vbCrLf & "Selezionare un dato da comunicare fra:")

                If Me.ckSpesometro.Enabled And Not Me.ckSpesometro.Checked Then
                    strMsg &= ControlChars.NewLine & " . '" & Me.ckSpesometro.Text & "'"
                End If
                If Me.ckTurismo.Enabled And Not Me.ckTurismo.Checked Then
                    strMsg &= ControlChars.NewLine & " . '" & Me.ckTurismo.Text & "'"
                End If
                If Me.ckBlackList.Enabled And Not Me.ckBlackList.Checked Then
                    strMsg &= ControlChars.NewLine & " . '" & Me.ckBlackList.Text & "'"
                End If
                If Me.ckAcquistiRSM.Enabled And Not Me.ckAcquistiRSM.Checked Then
                    strMsg &= ControlChars.NewLine & " . '" & Me.ckAcquistiRSM.Text & "'"
                End If

                oApp.MsgBoxInfo(strMsg)
                CheckSelection = False
                Exit Function
            End If

            ' When both the black list and San Marino purchases are active under the black-list
            ' module, the San Marino month must equal the black-list month or the closing month of
            ' the quarter. A mismatch is corrected in the combo and the user must confirm again.
            If Me.ckBlackList.Checked And Me.ckAcquistiRSM.Checked And oCleSpes.bModuloBL Then
                ' For example, code 15 (July to September) requires month 9. Any other month is
                ' reset to 9 and False is returned.
                Select Case NTSCInt(Me.cbMeseBL.SelectedValue)
                    Case 1 To 12
                        If Me.cbMese.SelectedValue <> Me.cbMeseBL.SelectedValue Then
                            oApp.MsgBoxInfo(oApp.Tr(Me, 130234626882117867, "Attenzione!" & vbCrLf & _
                                "Se selezionato un mese per:" & vbCrLf & " . |" & Me.ckBlackList.Text _
                                & "|" & vbCrLf & "il mese indicato in:" & vbCrLf & " . |" & Me.ckAcquistiRSM.Text & "|" & vbCrLf & "deve essere uguale."))
                            Me.cbMese.SelectedValue = Me.cbMeseBL.SelectedValue
                            Me.cbMese.Focus()
                            CheckSelection = False
                            Exit Function
                        End If
                    Case 13
                        If Me.cbMese.SelectedValue <> "3" Then
                            oApp.MsgBoxInfo(oApp.Tr(Me, 130235356339872026, "Attenzione!" & vbCrLf & _
                                "Se selezionato un trimestre per:" & vbCrLf & " . |" & Me.ckBlackList.Text _
                                & "|" & vbCrLf & "il mese indicato in:" & vbCrLf & " . |" & Me.ckAcquistiRSM.Text & "|" & vbCrLf & _
                                "deve essere quello corrispondente la fine del trimestre."))
                            Me.cbMese.SelectedValue = "3"
                            Me.cbMese.Focus()
                            CheckSelection = False
                            Exit Function
                        End If
                    Case 14
                        If Me.cbMese.SelectedValue <> "6" Then
                            oApp.MsgBoxInfo(oApp.Tr(Me, 130235357279156140, "Attenzione!" & vbCrLf & _
                                "Se selezionato un trimestre per:" & vbCrLf & " . |" & Me.ckBlackList.Text _
                                & "|" & vbCrLf & "il mese indicato in:" & vbCrLf & " . |" & Me.ckAcquistiRSM.Text & "|" & vbCrLf & _
                                "deve essere quello corrispondente la fine del trimestre."))
                            Me.cbMese.SelectedValue = "6"
                            Me.cbMese.Focus()
                            CheckSelection = False
                            Exit Function
                        End If
                    Case 15
                        If Me.cbMese.SelectedValue <> "9" Then
                            oApp.MsgBoxInfo(oApp.Tr(Me, 130235357487250068, "Attenzione!" & vbCrLf & _
                                "Se selezionato un trimestre per:" & vbCrLf & " . |" & Me.ckBlackList.Text _
                                & "|" & vbCrLf & "il mese indicato in:" & vbCrLf & " . |" & Me.ckAcquistiRSM.Text & "|" & vbCrLf & _
                                "deve essere quello corrispondente la fine del trimestre."))
                            Me.cbMese.SelectedValue = "9"
                            Me.cbMese.Focus()
                            CheckSelection = False
                            Exit Function
                        End If
                    Case 16
                        If Me.cbMese.SelectedValue <> "12" Then
                            oApp.MsgBoxInfo(oApp.Tr(Me, 130235357598426212, "Attenzione!" & vbCrLf & _
                                "Se selezionato un trimestre per:" & vbCrLf & " . |" & Me.ckBlackList.Text _
                                & "|" & vbCrLf & "il mese indicato in:" & vbCrLf & " . |" & Me.ckAcquistiRSM.Text & "|" & vbCrLf & _
                                "deve essere quello corrispondente la fine del trimestre."))
                            Me.cbMese.SelectedValue = "12"
                            Me.cbMese.Focus()
                            CheckSelection = False
                            Exit Function
                        End If
                End Select
            End If

            ' Reached only when every check above passed.
            CheckSelection = True
        Catch ex As Exception
            ' The error is logged and shown. The function then returns its default False, so
            ' cmdOk_Click does not proceed.
            sMessage = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function
End Class

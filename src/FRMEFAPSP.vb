' Shows a modal dialog where the user picks an elaboration number, and hands the choice back
' through a shared CLEEFSPES entity. Init stores the menu, application and company context and
' builds the controls. InitEntity must then attach the entity before the form loads, because Load,
' validation and both confirm paths read it. Load marks the entity as cancelled, and only a
' successful OK clears that flag and stores the number. F5 opens a FRMEFSESP search dialog on the
' same entity and, when it returns a number, runs the OK checks at once.
Option Strict Off
Option Explicit On

Imports BE__MENU
Imports BN__CHIL
Imports BN__STD
Imports BE__CZOO
Imports BE__BASN
Imports BE__BASE
Imports SytaVan.CLN__STD

Public Class FRMEFAPSP
    Inherits FRM__CHIL

    Public oCallParams As CLE__CLDP
    Public oCleSpes As CLEEFSPES

    Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, _
         Optional ByVal Ditta As String = "", _
         Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param

        ' An empty Ditta falls back to the application's current company.
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        GctlTipoDoc = ""

        InitializeComponent()

        ' Set after InitializeComponent, so the window cannot shrink below its designed size.
        MinimumSize = Size

        Return True
    End Function

    Public Overridable Sub InitControls()
        'Attivo la gestione degli eventi delegati
        InitControlsBeginEndInit(Me, False)

        Try
            ' Zero is the field's default, and the rest of the form treats zero as no elaboration
            ' chosen.
            edIdelab.NTSSetParam(oMenu, oApp.Tr(Me, 130241345641537873, "N° Elaborazione"), "0", 9, 0, 999999999)
            edIdelab.NTSForzaVisZoom = True

            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            Dim descError$

            descError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

        'Disattivo la gestione degli eventi delegati
        InitControlsBeginEndInit(Me, True)
    End Sub

#Region " Eventi INTERNI del Form "

    ''' <summary>
    ''' inizializzazione form precedentemente già associato oppure da associare con la routine CLE__BASN.NtsNewFormEntity()
    ''' </summary>
    Public Overridable Sub InitEntity(ByRef cleSpes As CLEEFSPES)
        oCleSpes = cleSpes
        ' Each call adds another subscription to RemoteEvent; none is removed here.
        AddHandler oCleSpes.RemoteEvent, AddressOf GestisciEventiEntity
    End Sub


    Public Overridable Sub FRMEFAPSP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            InitControls()

            ' The outcome defaults to cancelled, so closing with Annulla, the close box, or after
            ' an error is reported to the caller as a cancellation.
            oCleSpes.bApspAnnullato = True

            GctlSetRoules()
            GctlApplicaDefaultValue(False)
        Catch ex As Exception
            Dim descError$

            descError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub FRMEFAPSP_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Dim frmEfsesp As FRMEFSESP = Nothing

        Try
            Select Case e.KeyCode

                Case Keys.F5
                    e.Handled = True

                    frmEfsesp = CType(NTSNewFormModal("FRMEFSESP"), FRMEFSESP)
                    frmEfsesp.Init(oMenu, New CLE__CLDP, DittaCorrente, Nothing)
                    frmEfsesp.InitEntity(oCleSpes)
                    frmEfsesp.ShowDialog()

                    ' A cancelled search leaves the typed number as it was.
                    If oCleSpes.bSespAnnullato Then Exit Sub

                    ' The number found by the search is copied in and confirmed immediately, so it
                    ' passes the same checks as a typed one.
                    edIdelab.Text = NTSCStr(oCleSpes.lSespIdelab)
                    cmdOk_Click(Me, Nothing)

                Case Keys.Return
                    e.Handled = True
                    ' Enter confirms from any control of the form.
                    cmdOk_Click(Me, Nothing)

            End Select

        Catch ex As Exception
            Dim descError As String

            descError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' For keys other than F5 the variable is still Nothing, so only a search dialog that
            ' was actually created gets disposed.
            If frmEfsesp IsNot Nothing Then
                frmEfsesp.Dispose()
            End If
            frmEfsesp = Nothing
        End Try

    End Sub

    Public Overridable Sub edIdelab_ValidatedAndChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles edIdelab.ValidatedAndChanged
        Dim descrizElab As String = ""

        Try

            ' Validation can fire before InitEntity has attached the entity.
            If oCleSpes Is Nothing Then Exit Sub

            If NTSCInt(edIdelab.Text) = 0 Then
                lbDescriz.Text = ""
                Exit Sub
            End If

            ' When the number exists, CheckEsistenzaDati fills descrizElab through its ByRef
            ' argument and the label shows it.
            If Not oCleSpes.CheckEsistenzaDati(NTSCInt(edIdelab.Text), descrizElab) Then
                lbDescriz.Text = ""
                oApp.MsgBoxInfo(oApp.Tr(Me, 130241352025493717, "Attenzione!" & vbCrLf & "N° Elaborazione inesistente."))
            Else
                lbDescriz.Text = descrizElab
            End If

        Catch ex As Exception
            Dim descError As String

            descError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Dim dtElab As DataTable

        dtElab = New DataTable

        Try

            Try

                ' Commits the focused control first, so a number typed but not yet validated is
                ' the one checked.
                ValidaLastControl()

                If NTSCInt(edIdelab.Text) = 0 Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130241361565096246, "Attenzione!" & vbCrLf & "Indicare un N° Elaborazione valido."))
                    edIdelab.Focus()
                    Exit Sub
                End If

                ' RitornaDatiTestata fills dtElab with the elaboration header; only its first row
                ' is read below.
                If Not oCleSpes.RitornaDatiTestata(NTSCInt(edIdelab.Text), dtElab) Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130241360661667741, "Attenzione!" & vbCrLf & "N° Elaborazione inesistente."))
                    edIdelab.Focus()
                    Exit Sub
                End If

                ' An elaboration whose spt_tipocom is "A" exists but is refused, and focus goes
                ' back to the number.
                If NTSCStr(dtElab.Rows(0)("spt_tipocom")) = "A" Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130270074397597244, "Attenzione!" & vbCrLf & "Tipo di comunicazione non selezionabile."))
                    edIdelab.Focus()
                    Exit Sub
                End If

                ' This is the only place the cancel flag is cleared, just before the number is
                ' stored and the form closes.
                oCleSpes.bApspAnnullato = False
                oCleSpes.lApspIdelab = NTSCInt(edIdelab.Text)

                Me.Close()

            Catch ex As Exception
                Dim descError As String

                descError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
            End Try

        Finally
            ' The outer Finally frees the table on every exit, including the early Exit Sub paths.
            dtElab.Clear()
            dtElab.Dispose()
        End Try

    End Sub

    Public Overridable Sub cmdAnnulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            ' Closing here never touches the entity, so bApspAnnullato keeps the True set in Load.
            Me.Close()
        Catch ex As Exception
            Dim descError As String
            descError = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

#End Region


End Class

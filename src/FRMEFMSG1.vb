' Shows a notice that the activation key belongs to a reseller or partner with the VAT number in
' strPartitaIva, so telematic files cannot be generated for companies with a different VAT number.
' Init must run first to set the menu, application and company before the form loads.
Imports SytaVan.CLN__STD
Imports SytaVan.CLN__CFG
Imports System
Imports System.IO

Partial Public Class FRMEFMSG1

    Public oCleSpes As CLEEFSPES
    Public oCallParams As CLE__CLDP

    ''' <summary>
    ''' Read only when the form loads, so it must be set before the form is shown, or the message
    ''' shows empty quotes.
    ''' </summary>
    Public strPartitaIva As String = ""

    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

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
        ' Taken after InitializeComponent, so the designer size becomes the smallest size allowed
        ' when resizing.
        Me.MinimumSize = Me.Size

        Return True
    End Function

    Public Overridable Sub InitControls()
        Try
            ckMessaggio.NTSSetParam(oMenu, oApp.Tr(Me, 128595426237968750, "Non visualizzare più questo messaggio"), "S", "N")
            NTSScriptExec("InitControls", Me)

        Catch exc As Exception
            Dim strTipoErr As String = CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub InitEntity(ByRef cleSpes As CLEEFSPES)
        oCleSpes = cleSpes
        AddHandler oCleSpes.RemoteEvent, AddressOf GestisciEventiEntity

    End Sub

    Public Overridable Sub FRMEFMSG1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            InitControls()
            ' Text is rebuilt on every load from the current strPartitaIva.
            lbMsgb.Text = "CHIAVE RIVENDITORE/PARTNER" & vbNewLine & _
                        "-- > PARTITA IVA: '" & strPartitaIva & "'" & vbNewLine & vbNewLine & _
                        "NON SARA', PERTANTO, POSSIBILE GENERARE L'EVENTUALE FILE TELEMATICO" & vbNewLine & _
                        "PER AZIENDE CON PARTITA IVA DIVERSA DA QUELLA PRESENTE" & vbNewLine & _
                        "NELLA CHIAVE DI ATTIVAZIONE."
            GctlSetRoules()

        Catch exc As Exception
            Dim strTipoErr As String = CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdOK_Click(sender As Object, e As System.EventArgs) Handles cmdOK.Click
        Try

            ' Saved only when ticked; leaving it unticked never clears a value stored earlier.
            If ckMessaggio.Checked = True Then
                oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "NoVisMess1", "-1", " ", "NS.", "SSS", "...")
            End If

            Me.Close()

        Catch exc As Exception
            ' If saving the setting throws, Close is skipped and the form stays open.
            Dim Errore As String
            Errore = CLN__STD.GestError(exc, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


End Class

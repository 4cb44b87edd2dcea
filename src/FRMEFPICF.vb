''' <summary>
''' Runs a search prompt where option buttons opPI, opCF, opConto and opDescr pick the search kind
''' and edText takes the value, which OK hands back through the shared oCleSpes object as strPiCfOut
''' plus a kind code from 0 to 3. Init must run first, then InitEntity, because Load writes to
''' oCleSpes. Load sets bPicfAnnullato to True and only a fully validated OK sets it to False, so
''' closing by any other route tells the caller the search was cancelled. Each option change empties
''' edText and resets its caption and maximum length.
''' </summary>
Public Class FRMEFPICF
    Inherits FRM__CHIL
    Public oCallParams As CLE__CLDP
    Public oCleSpes As CLEEFSPES
    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
    End Sub
    ''' <summary>
    ''' Stores the menu, the application and the call parameters, then builds the controls; it
    ''' always returns True.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        oMenu = Menu
        oApp = oMenu.App

        oCallParams = Param
        ' An empty Ditta means the application's own Ditta is used as the current one.
        If Ditta <> "" Then DittaCorrente = Ditta Else DittaCorrente = oApp.Ditta

        GctlTipoDoc = ""
        InitializeComponent()
        ' The designed size becomes the minimum, so the form cannot be shrunk below it; this only
        ' works after InitializeComponent has sized the form.
        MyBase.MinimumSize = MyBase.Size
        Return True
    End Function
    ''' <summary>
    ''' Captions pass through oApp.Tr, and edText starts with a 16-character limit, the same limit
    ''' opCF_CheckedChanged uses; errors are handed to GestError and not rethrown.
    ''' </summary>
    Public Overridable Sub InitControls()
        Try
            opPI.NTSSetParam(oMenu, oApp.Tr(Me, 129352398116325786, "Partita Iva"), "S")
            opCF.NTSSetParam(oMenu, oApp.Tr(Me, 129352398134312916, "Codice Fiscale"), "S")
            edText.NTSSetParam(oMenu, oApp.Tr(Me, 129352378120733684, "Partita Iva\Codice Fiscale"), 16, True)
            NTSScriptExec("InitControls", Me, Nothing)
        Catch Ex As Exception
            Dim strErr As String = GestError(Ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Must run before the form loads, since Load and cmdOK_Click use oCleSpes without checking it.
    ''' </summary>
    Public Overridable Sub InitEntity(ByRef cleSpes As CLEEFSPES)
        oCleSpes = cleSpes
        ' Per ricevere gli Eventi provenienti dall'Entity
        AddHandler oCleSpes.RemoteEvent, AddressOf Me.GestisciEventiEntity
    End Sub
    Public Overridable Sub FRMEFPICF_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            InitControls()
            ' Set before any user action, so the Cancel button or closing the window leaves the
            ' search marked as cancelled.
            oCleSpes.bPicfAnnullato = True
            GctlSetRoules()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub FRMEFPICF_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ActivatedFirst
        Try
            edText.Focus()
        Catch Ex As Exception
            Dim strErr As String = GestError(Ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' CheckedChanged also fires on the button being unchecked, so the handler acts only when opPI
    ''' becomes checked; emptying the text first means a value longer than the new 11-character
    ''' limit is not carried over.
    ''' </summary>
    Public Overridable Sub opPI_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opPI.CheckedChanged
        Try
            If opPI.Checked Then
                edText.Text = ""
                edText.NTSSetParam(oMenu, oApp.Tr(Me, 130392624363978844, "Partita Iva"), 11, True)
                edText.Focus()
            End If
        Catch Ex As Exception
            Dim strErr As String = GestError(Ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as opPI, with a 16-character limit.
    ''' </summary>
    Public Overridable Sub opCF_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opCF.CheckedChanged
        Try
            If opCF.Checked Then
                edText.Text = ""
                edText.NTSSetParam(oMenu, oApp.Tr(Me, 130392624328578694, "Codice Fiscale"), 16, True)
                edText.Focus()
            End If
        Catch Ex As Exception
            Dim strErr As String = GestError(Ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, with a 9-character limit.
    ''' </summary>
    Public Overridable Sub opConto_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opConto.CheckedChanged
        Try
            If opConto.Checked Then
                edText.Text = ""
                edText.NTSSetParam(oMenu, oApp.Tr(Me, 130392854701875305, "Numero Conto"), 9, True)
                edText.Focus()
            End If
        Catch Ex As Exception
            Dim strErr As String = GestError(Ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern, with the widest limit, 50 characters.
    ''' </summary>
    Public Overridable Sub opDescr_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opDescr.CheckedChanged
        Try
            If opDescr.Checked Then
                edText.Text = ""
                edText.NTSSetParam(oMenu, oApp.Tr(Me, 130392854961925822, "Descrizione Conto"), 50, True)
                edText.Focus()
            End If
        Catch Ex As Exception
            Dim strErr As String = GestError(Ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Try
            ' Text made only of spaces counts as empty, and the form stays open.
            If edText.Text.Trim = "" Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130392621938150750, "Attenzione!" & vbCrLf & _
                                                                "Indicare almeno un carattere o un numero prima di procedere con la ricerca."))
                edText.Focus()
                Exit Sub
            End If
            ' The text is stored untrimmed and before the Numero Conto check, so a rejected entry
            ' still changes strPiCfOut but leaves bPicfAnnullato True.
            oCleSpes.strPiCfOut = edText.Text

            If opPI.Checked Then oCleSpes.nPiCfTipoRicerca = 0
            If opCF.Checked Then oCleSpes.nPiCfTipoRicerca = 1
            If opConto.Checked Then
                ' Uses IsNumeric, so "123" passes and "12A" is rejected; the field is then
                ' emptied.
                If Not IsNumeric(edText.Text) Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130392856565881423, "Attenzione!" & vbCrLf & _
                                                                    "Se la ricerca è per 'Numero Conto', il valore indicato deve essere numerico."))
                    edText.Text = ""
                    edText.Focus()
                    Exit Sub
                End If
                oCleSpes.nPiCfTipoRicerca = 2
            End If

            If opDescr.Checked Then oCleSpes.nPiCfTipoRicerca = 3
            ' Reached only when every check has passed, making this the one place that marks the
            ' search as confirmed.
            oCleSpes.bPicfAnnullato = False

            Me.Close()
        Catch Ex As Exception
            Dim strErr As String = GestError(Ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without touching oCleSpes, so bPicfAnnullato keeps the True set at Load.
    ''' </summary>
    Public Overridable Sub cmdAnnulla_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnnulla.Click
        Try
            Me.Close()
        Catch ex As Exception
            Dim strErr As String = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class

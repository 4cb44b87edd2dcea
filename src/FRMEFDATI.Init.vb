Partial Class FRMEFDATI
    Inherits FRM__CHIL

#Region "Codice generato da Progettazione Windows Form"
    ''' <summary>
    ''' Each control is declared WithEvents so that event handlers elsewhere in this partial class
    ''' can bind to it with Handles clauses; the instances are created and laid out only when
    ''' InitializeComponent runs.
    ''' </summary>
    Public WithEvents fmFrame7 As SytaVan.NTSGroupBox
    Public WithEvents cmdPath As SytaVan.NTSButton
    Public WithEvents edPath As SytaVan.NTSTextBoxStr
    Public WithEvents fmFrame8 As SytaVan.NTSGroupBox
    Public WithEvents ckInviaEmail As SytaVan.NTSCheckBox
    Public WithEvents edEmail2 As SytaVan.NTSTextBoxStr
    Public WithEvents Label45 As SytaVan.NTSLabel
    Public WithEvents edEmail1 As SytaVan.NTSTextBoxStr
    Public WithEvents Label44 As SytaVan.NTSLabel
    Public WithEvents edB35 As SytaVan.NTSTextBoxData
    Public WithEvents edB56 As SytaVan.NTSTextBoxData
    ''' <summary>
    ''' Standard Windows Forms folder picker. Like the other fields here, it is Nothing until
    ''' InitializeComponent has run.
    ''' </summary>
    Public WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Public WithEvents Line3 As SytaVan.NTSLabel
    Public WithEvents Line2 As SytaVan.NTSLabel
    Public WithEvents pnTab2 As SytaVan.NTSPanel
    Public WithEvents ckSelTab As SytaVan.NTSCheckBox
    Public WithEvents Label26 As SytaVan.NTSLabel
    Public WithEvents fmFrame4 As SytaVan.NTSGroupBox
    Public WithEvents edB48 As SytaVan.NTSTextBoxData
    Public WithEvents edB50 As SytaVan.NTSTextBoxStr
    Public WithEvents LabelB50 As SytaVan.NTSLabel
    Public WithEvents LabelB49 As SytaVan.NTSLabel
    Public WithEvents edB49 As SytaVan.NTSTextBoxStr
    Public WithEvents LabelB48 As SytaVan.NTSLabel
    Public WithEvents edB46 As SytaVan.NTSTextBoxStr
    Public WithEvents LabelB46 As SytaVan.NTSLabel
    Public WithEvents edB45 As SytaVan.NTSTextBoxStr
    Public WithEvents LabelB45 As SytaVan.NTSLabel
    Public WithEvents LabelB42 As SytaVan.NTSLabel
    Public WithEvents cbB42 As SytaVan.NTSComboBox
    Public WithEvents edB41 As SytaVan.NTSTextBoxStr
    Public WithEvents LabelB41 As SytaVan.NTSLabel
    Public WithEvents fmFrame5 As SytaVan.NTSGroupBox
    Public WithEvents opB47_1 As SytaVan.NTSRadioButton
    Public WithEvents opB47_0 As SytaVan.NTSRadioButton
    Public WithEvents pn2Tab3 As SytaVan.NTSPanel
    Public WithEvents ckStampaModello As SytaVan.NTSCheckBox
    Public WithEvents fmFrame9 As SytaVan.NTSGroupBox
    Public WithEvents edB28 As SytaVan.NTSTextBoxStr
    Public WithEvents LabelB28 As SytaVan.NTSLabel
    Public WithEvents lbB28 As SytaVan.NTSLabel
    Public WithEvents pnPulsanti As SytaVan.NTSPanel
    Public WithEvents edB43 As SytaVan.NTSTextBoxData
    Public WithEvents LabelB43 As SytaVan.NTSLabel
    Public WithEvents edB44 As SytaVan.NTSTextBoxData
    Public WithEvents LabelB44 As SytaVan.NTSLabel
    Public WithEvents Line1 As SytaVan.NTSLabel
    Public WithEvents Label1 As SytaVan.NTSLabel
    Public WithEvents NtsLabel1 As SytaVan.NTSLabel
    Public WithEvents Label2 As SytaVan.NTSLabel
    Public WithEvents edB51 As SytaVan.NTSTextBoxStr
    Public WithEvents LabelB51 As SytaVan.NTSLabel
    Public WithEvents Line4 As SytaVan.NTSLabel
    Public WithEvents ckPersonaFisica As SytaVan.NTSCheckBox
    Public WithEvents edB2 As SytaVan.NTSTextBoxStr
    Public WithEvents LabelB2 As SytaVan.NTSLabel
    Public WithEvents pn3Tab1 As SytaVan.NTSPanel
    Public WithEvents edB38 As SytaVan.NTSTextBoxStr
    Public WithEvents LabelB38 As SytaVan.NTSLabel
    Public WithEvents LabelPersonaNonFisica As SytaVan.NTSLabel
    Public WithEvents LabelB50bis As SytaVan.NTSLabel
    Public WithEvents opB54_1 As SytaVan.NTSRadioButton
    Public WithEvents opB54_0 As SytaVan.NTSRadioButton
    Public WithEvents ckStampaQuadri As SytaVan.NTSCheckBox
    Public WithEvents ckZipFile As SytaVan.NTSCheckBox
    ''' <summary>
    ''' Prepares the form before it is shown: it stores the caller's menu and parameters, picks the
    ''' company code, then builds the controls. It returns True on every path, so a failure shows up
    ''' as an exception rather than as False.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

        ' oApp is read from the menu on the next line, so Menu must not be Nothing or Init fails
        ' there with a null reference.
        oMenu = Menu
        oApp = oMenu.App

        oCallParams = Param

        ' An empty Ditta means the application's current company is used: Init(menu, param) takes
        ' oApp.Ditta, while Init(menu, param, "X") keeps "X".
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        ' Set to empty on every call to Init, before any control is created.
        GctlTipoDoc = ""

        InitializeComponent()

        ' This must run after InitializeComponent, because the designed Size is only applied
        ' there. Using it as MinimumSize lets the user enlarge the form but never shrink it below
        ' its designed layout.
        Me.MinimumSize = Me.Size

        Return True
    End Function
#End Region
End Class

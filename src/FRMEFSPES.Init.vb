' Declares the form's controls and its Init entry point, which connects the form to the menu, the
' application and the call parameters, builds the controls, then creates and starts the business
' entity. Init follows a fixed order. References are stored first because later steps read oApp.
' InitializeComponent runs before MinimumSize is copied from Size. The entity is created, cast,
' given its event handler and only then initialised. Init returns False when the entity cannot be
' created or its own Init fails.
Imports SytaVan.CLN__STD
Imports SytaVan.CLE__CLDP

Partial Public Class FRMEFSPES
    Inherits FRM__CHIL

    ''' <summary>
    ''' WithEvents fields let handlers on this form subscribe with Handles clauses to these labels,
    ''' grid columns, panels, radio buttons and toolbar items.
    ''' </summary>
    Public WithEvents Label3 As SytaVan.NTSLabel
    Public WithEvents Label2 As SytaVan.NTSLabel
    Public WithEvents Label1 As SytaVan.NTSLabel
    Public WithEvents sp_datregpn As SytaVan.NTSGridColumn
    Public WithEvents sp_numregpn As SytaVan.NTSGridColumn
    Public WithEvents pnFiller As SytaVan.NTSPanel
    Public WithEvents lbFiller As SytaVan.NTSLabel
    Public WithEvents xx_desstat As SytaVan.NTSGridColumn
    Public WithEvents GridColumn127 As SytaVan.NTSGridColumn
    Public WithEvents sp_conto As SytaVan.NTSGridColumn
    Public WithEvents xx_descr1 As SytaVan.NTSGridColumn
    Public WithEvents sp_pariva As SytaVan.NTSGridColumn
    Public WithEvents sp_codfis As SytaVan.NTSGridColumn
    Public WithEvents sp_nolleas As SytaVan.NTSGridColumn
    Public WithEvents tlbInsQuadro As SytaVan.NTSBarButtonItem
    Public WithEvents tlbDelQuadro As SytaVan.NTSBarButtonItem
    Public WithEvents lbDescr As SytaVan.NTSLabel
    Public WithEvents pnTop As SytaVan.NTSPanel
    Public WithEvents lbTop As SytaVan.NTSLabel
    Public WithEvents sp_insmanuale As SytaVan.NTSGridColumn
    Public WithEvents tlbApriAnagra As SytaVan.NTSBarButtonItem
    Public WithEvents fmTipocom As SytaVan.NTSGroupBox
    Public WithEvents opTipocom As SytaVan.NTSRadioButton
    Public WithEvents fmFormato As SytaVan.NTSGroupBox
    Public WithEvents opFormato As SytaVan.NTSRadioButton
    Public WithEvents lbIdelab As SytaVan.NTSLabel
    Public WithEvents lbAnno As SytaVan.NTSLabel
    Public WithEvents lbMese As SytaVan.NTSLabel
    Public WithEvents lbTipocom As SytaVan.NTSLabel
    Public WithEvents lbFormato As SytaVan.NTSLabel
    Public WithEvents Label6 As SytaVan.NTSLabel
    Public WithEvents Label5 As SytaVan.NTSLabel
    Public WithEvents Label7 As SytaVan.NTSLabel
    Public WithEvents Label8 As SytaVan.NTSLabel
    Public WithEvents sp_opattiveman As SytaVan.NTSGridColumn
    Public WithEvents sp_oppassiveman As SytaVan.NTSGridColumn
    Public WithEvents xx_opattiveman As SytaVan.NTSGridColumn
    Public WithEvents xx_oppassiveman As SytaVan.NTSGridColumn
    Public WithEvents edDescr As SytaVan.NTSTextBoxStr
    Public WithEvents sp_riepilogativo As SytaVan.NTSGridColumn
    Public WithEvents tlbStrumenti As SytaVan.NTSBarSubItem
    Public WithEvents tlbConsRigheAZero As SytaVan.NTSBarButtonItem
    Public WithEvents tlbRegistrazioniEscluse As SytaVan.NTSBarMenuItem
    Public WithEvents tlbStampaVideo As SytaVan.NTSBarButtonItem
    Public WithEvents tlbStampa As SytaVan.NTSBarButtonItem
    Public WithEvents tlbImpostaStampante As SytaVan.NTSBarMenuItem
    Public WithEvents tlbDuplica As SytaVan.NTSBarButtonItem
    Public WithEvents tlbTrovaPICF As SytaVan.NTSBarButtonItem
    Public WithEvents sp_ftfg As SytaVan.NTSGridColumn
    Public WithEvents fmTU As SytaVan.NTSGroupBox
    Public WithEvents lbTU As SytaVan.NTSLabel
    Public WithEvents opTU As SytaVan.NTSRadioButton
    Public WithEvents pnTestata As SytaVan.NTSPanel

#Region " Metodi Bisogna che ci siano tutti se no saltano le maschere "
    ''' <summary>
    ''' Returns True only when the entity is created and its Init succeeds; the caller should not
    ''' use the form otherwise.
    ''' </summary>
    Public Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean

        oMenu = Menu
        oApp = oMenu.App
        oCallParams = Param


        ' An empty Ditta argument, the default, means the application's current company is used.
        If Ditta <> "" Then
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If

        GctlTipoDoc = ""
        InitializeComponent()
        ' 20070627 Imposto la MinimumSize in modo da non poter scendere sotto
        ' le dimensioni della videata come disegnata
        Me.MinimumSize = Me.Size

        'Utilizzo la funziona condivisa NTSIstanziaDll per istanziare le entity
        Dim errMessage As String = ""
        Dim oEnt As Object = Nothing
        ' The shared loader fills oEnt from the named libraries; on failure it fills errMessage
        ' instead.
        If Not NTSIstanziaDll( _
            oApp.ServerDir, oApp.NetDir, "BNEFSPES", "BEEFSPES", _
            oEnt, errMessage, False, "", "") Then
            ' The translated heading and the loader's message are joined so the user sees why
            ' creation failed; the form is left without an entity.
            oApp.MsgBoxErr(oApp.Tr(Me, 128550728307822408, "ERRORE in fase di creazione Entity:" & vbCrLf) & errMessage)
            Return False
        End If

        ' Salvo un riferimento con tipi specifici alle entity
        oCleSpes = CType(oEnt, CLEEFSPES)

        'Remoting
        bRemoting = Menu.Remoting("BNEFSPES", strRemoteServer, strRemotePort)
        ' The handler is attached before oCleSpes.Init, so any event the entity raises while
        ' initialising already reaches GestisciEventiEntity.
        AddHandler oCleSpes.RemoteEvent, AddressOf GestisciEventiEntity

        ' The entity gets the application, script, shared communication object, the "SPES" code
        ' and the remoting settings obtained from Menu.Remoting above.
        If Not oCleSpes.Init(oApp, oScript, oMenu.oCleComm, "SPES", bRemoting, strRemoteServer, strRemotePort) Then Return False
        Return True

    End Function
#End Region

End Class

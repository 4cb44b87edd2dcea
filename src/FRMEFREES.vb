' A child window that lists excluded VAT registrations for one year in a read-only grid and lets
' the user open the selected one in the first-note management module. Init stores the menu,
' application, call parameters and company, then builds the designer components. InitEntity must
' attach the entity before the form loads, because Load calls the entity to fill dsRees. Load runs
' InitControls, then binds the "moviva" table through dcRees to the grid. Closing the form
' disposes the binding source and the dataset.
Partial Public Class FRMEFREES
    Inherits FRM__CHIL

    '------------
    '  MODULO 
    '------------
    Public oCleSpes As CLEEFSPES
    Public oCallParams As CLE__CLDP
    '--------------
    '  ADO.NET
    '-------------
    Public dsRees As DataSet

    ''' <summary>
    ''' Sits between the "moviva" table of dsRees and the grid, so the grid's current row follows
    ''' the binding. It is disposed in FormClosed.
    ''' </summary>
    Public dcRees As New BindingSource

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
    End Sub
    '-----------------------------------------
    '  Funzione per l'inizializzazione del
    '  modulo Figlio
    '-----------------------------------------
    Public Overloads Function Init(ByRef Menu As CLE__MENU, ByRef Param As CLE__CLDP, Optional ByVal Ditta As String = "", Optional ByRef SharedControls As CLE__EVNT = Nothing) As Boolean
        '----------------------
        '  Assegna Parametri
        '----------------------
        oMenu = Menu
        ' The application object is taken from the menu, so Menu must not be Nothing. oApp
        ' supplies image paths, translations, amount formats and error logging to the rest of the
        ' form.
        oApp = oMenu.App
        oCallParams = Param
        '------------------------------------------------- 
        '  Carica eventuali valori di SHARED 
        '  Tipo => ditta o ente (in quel caso se \E)
        '-------------------------------------------------
        If Ditta <> "" Then
            ' A non-empty Ditta overrides the application's current company, and an empty string
            ' falls back to oApp.Ditta. DittaCorrente is later passed to RunChild when opening the
            ' first-note module.
            DittaCorrente = Ditta
        Else
            DittaCorrente = oApp.Ditta
        End If
        '------------------------
        '  Inizializza Pagine
        '------------------------
        GctlTipoDoc = ""
        '-----------------------------
        '  Inizializza Oggetto Grafici
        '-----------------------------
        InitializeComponent()
        'imposto la minima grandezza della form
        Me.MinimumSize = Me.Size
        ' Returns True whenever the body completes; any exception raised here propagates to the
        ' caller.
        Return True
    End Function
    Public Overridable Sub InitControls()
        ' Paired with the closing call at the end of the method. Because the outer Catch swallows
        ' errors, the closing call still runs even if setup fails partway.
        Call Me.InitControlsBeginEndInit(Me, False)
        Try
            Try
                ' A missing image file is ignored by the inner empty Catch, so the form opens
                ' without icons. A failure on an earlier image skips the remaining assignments in
                ' this block.
                tlbApriPN.Glyph = Image.FromFile(oApp.ChildImageDir & "\ordini_1.gif")
                tlbGuida.Glyph = Image.FromFile(oApp.ChildImageDir & "\help.gif")
                tlbEsci.Glyph = Image.FromFile(oApp.ChildImageDir & "\exit.gif")

            Catch ex As Exception
            End Try
            tlbMain.NTSSetToolTip()

            ''conviene definire le ComboBox qui        
            'Combo tipo registro iva
            Dim dtRegIva As DataTable
            ' Each lookup table stores the saved code in "cod" and the displayed text in "val".
            ' They are passed to NTSSetParamCMB with "val" as the display member and "cod" as the
            ' value member.
            dtRegIva = New DataTable()
            dtRegIva.Columns.Add("cod", GetType(String))
            dtRegIva.Columns.Add("val", GetType(String))
            dtRegIva.Rows.Add(New Object() {"A", "Acquisti"})
            dtRegIva.Rows.Add(New Object() {"V", "Vendite"})
            dtRegIva.Rows.Add(New Object() {"C", "Corrispettivi"})
            dtRegIva.AcceptChanges()
            'Combo Natura operazione
            Dim dtFlCee As DataTable
            dtFlCee = New DataTable()
            dtFlCee.Columns.Add("cod", GetType(String))
            dtFlCee.Columns.Add("val", GetType(String))
            ' The "not set" entry uses a single space as its code, not an empty string, so it
            ' matches stored values that are one blank.
            dtFlCee.Rows.Add(New Object() {" ", "Da impostare"})
            dtFlCee.Rows.Add(New Object() {"M", "Merci"})
            dtFlCee.Rows.Add(New Object() {"S", "Servizi"})
            dtFlCee.Rows.Add(New Object() {"A", "Noleggio/Leasing Autovettura"})
            dtFlCee.Rows.Add(New Object() {"B", "Noleggio/Leasing Caravan"})
            dtFlCee.Rows.Add(New Object() {"C", "Noleggio/Leasing Altri veicoli"})
            dtFlCee.Rows.Add(New Object() {"D", "Noleggio/Leasing Unità da diporto"})
            dtFlCee.Rows.Add(New Object() {"E", "Noleggio/Leasing Aeromobili"})
            dtFlCee.AcceptChanges()
            'Combo tipo soggetto Iva
            Dim dtTipoIva As DataTable
            dtTipoIva = New DataTable()
            dtTipoIva.Columns.Add("cod", GetType(String))
            dtTipoIva.Columns.Add("val", GetType(String))
            dtTipoIva.Rows.Add(New Object() {"N", "(Normale)"})
            dtTipoIva.Rows.Add(New Object() {"L", "Escluso da IVA 11"})
            dtTipoIva.Rows.Add(New Object() {"I", "Intra CEE"})
            dtTipoIva.Rows.Add(New Object() {"E", "Extra CEE"})
            dtTipoIva.Rows.Add(New Object() {"R", "R.S.M."})
            dtTipoIva.Rows.Add(New Object() {"D", "Dogana"})
            dtTipoIva.AcceptChanges()

            ' Every grid column is configured with a type, a translated caption and format
            ' settings. The registration, register, protocol and document number columns share
            ' identical numeric settings.
            grvRees.NTSSetParam(oMenu, "Visualizzazione Registrazioni Escluse")
            mi_datreg.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128605197898348342, "Data Registrazione"), True)
            mi_numreg.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130390972404726427, "Numero Registrazione"), "0", 9, 0, 999999999)
            mi_datreg3.NTSSetParamDATA(oMenu, oApp.Tr(Me, 130390972864096610, "Data Registrazione Iva"), True)
            mi_tregiva.NTSSetParamCMB(oMenu, oApp.Tr(Me, 130390973122669351, "Tipo Registro Iva"), dtRegIva, "val", "cod")
            mi_nregiva.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130390973413850566, "Nunero Registro Iva"), "0", 9, 0, 999999999)
            mi_numpro.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130391035458557182, "Nunero Protocollo"), "0", 9, 0, 999999999)
            mi_darave.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130397151968781373, "Dare/avere"), 0, True)
            ' Amount columns follow the application-wide amount format rather than a fixed
            ' pattern.
            xx_imponib.NTSSetParamNUM(oMenu, oApp.Tr(Me, 128605197899283502, "Imponibile"), oApp.FormatImporti, 15)
            xx_importo.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130390974383041741, "Imposta"), oApp.FormatImporti, 15)
            mi_datdoc.NTSSetParamDATA(oMenu, oApp.Tr(Me, 128605197899439362, "Data Documento"), True)
            mi_alfdoc.NTSSetParamSTR(oMenu, oApp.Tr(Me, 128605197898971782, "Serie Documento"), 0, True)
            mi_numdoc.NTSSetParamNUM(oMenu, oApp.Tr(Me, 130390974916032175, "Numero Documento"), "0", 9, 0, 999999999)
            mi_codiva.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 130390975238971595, "Codice Iva"), 110)
            xx_codiva.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130390975442926645, "Descrizione Iva"), 0, True)
            mi_contocf.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 130390975621715685, "Conto C/F"), 3)
            xx_contocf.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130390975834840685, "Descrizione Conto C/F"), 0, True)
            mi_flcee.NTSSetParamCMB(oMenu, oApp.Tr(Me, 130390976346198085, "Natura operazione"), dtFlCee, "val", "cod")
            mi_causale.NTSSetParamNUMTabe(oMenu, oApp.Tr(Me, 130390976666871890, "Causale"), 86)
            xx_causale.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130390976691285930, "Descrizione Causale"), 0, True)
            an_stato.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130397151289133003, "Stato"), 0, True)
            an_tpsogiva.NTSSetParamCMB(oMenu, oApp.Tr(Me, 130397151314328293, "Tipo soggetto Iva"), dtTipoIva, "val", "cod")
            an_codnscol.NTSSetParamSTR(oMenu, oApp.Tr(Me, 130397152101701278, "Codice nostro c/o loro"), 0, True)


            '--------------------------------
            '  Imposta caratteristiche Cursore
            '---------------------------------
            grvRees.Enabled = False
            ' Together with disabling the grid, these flags make the view display-only.
            grvRees.NTSAllowInsert = False
            grvRees.NTSAllowUpdate = False
            grvRees.NTSAllowDelete = False
            '---------------------------------------------------------------
            '  Esegue programma Esterno (se esiste) x Inizializzazione
            '---------------------------------------------------------------
            NTSScriptExec("InitControls", Me, Nothing)
        Catch ex As Exception
            Dim sStr As String
            ' Errors go to the shared handler with the application's error info and log file, so
            ' the form stays open instead of the exception propagating.
            sStr = SytaVan.CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
        Call Me.InitControlsBeginEndInit(Me, True)
    End Sub
    Public Overridable Sub InitEntity(ByRef cleSpes As CLEEFSPES)
        ' Must be called before the form loads, since Load uses oCleSpes directly. The handler
        ' subscription lets the entity raise RemoteEvent back into this form.
        oCleSpes = cleSpes
        'associo l'evento
        AddHandler oCleSpes.RemoteEvent, New NTSEventHandler(AddressOf GestisciEventiEntity)
    End Sub

#Region " FromInit "
    Public Overridable Sub FRMEFREES_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            '------------------------
            ' Inizalizza i controlli          
            '------------------------
            InitControls()
            '------------------------
            '  Carica ADO.NET
            '------------------------
            oCleSpes.GetDatiRegEscluse(oCleSpes.nReesAnno, dsRees)
            ' GetDatiRegEscluse is called with the year held in nReesAnno and is expected to
            ' populate dsRees. The grid shows only that dataset's "moviva" table.
            dcRees.DataSource = dsRees.Tables("moviva")
            ' Marks every loaded row as unchanged, so the freshly read data carries no pending
            ' edits.
            dsRees.AcceptChanges()
            grRees.DataSource = dcRees
            'carico le caratteristiche del cursore
            Call Me.GctlSetRoules()

        Catch ex As Exception
            Dim sStr As String
            sStr = SytaVan.CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub FRMEFREES_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        Try
            ' If dsRees was never filled and is still Nothing, the resulting exception is
            ' swallowed, so closing always completes.
            dcRees.Dispose()
            dsRees.Dispose()
        Catch
        End Try
    End Sub
#End Region
    Public Overridable Sub tlbApriPN_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbApriPN.ItemClick
        Dim sKeys As String = ""
        Try
            ' Builds the key string for the child module from the current grid row. For example, a
            ' row with mi_numreg 42 gives "APRI;<short date>;000042", where the date format
            ' follows the current culture. The "000000" format only pads to six digits, so 1234567
            ' stays "1234567". If reading the current row fails, the error is logged and nothing
            ' is opened.
            sKeys = "APRI;" & NTSCDate(grvRees.NTSGetCurrentDataRow.Item("mi_datreg")).ToShortDateString & ";" & NTSCInt(grvRees.NTSGetCurrentDataRow.Item("mi_numreg")).ToString("000000")
            ' Opens the first-note management child for the same company as this form, passing the
            ' keys so it can open that registration.
            oMenu.RunChild("BSCGPRIN", "CLSCGPRIN", oApp.Tr(Me, 130397157865133512, "Gestione Prima Nota"), DittaCorrente, "", "BNCGPRIN", Nothing, sKeys, True, True)
        Catch ex As Exception
            Dim sStr As String
            sStr = SytaVan.CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    Public Overridable Sub tlbGuida_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbGuida.ItemClick
        ' Shows help by simulating an F1 key press, relying on the form's existing F1 handling.
        SendKeys.SendWait("{F1}")
    End Sub
    Public Overridable Sub tlbEsci_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbEsci.ItemClick
        Try
            ' Closing raises FormClosed, which releases the binding source and the dataset.
            Me.Close()
        Catch ex As Exception
            Dim sStr As String
            sStr = SytaVan.CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
End Class

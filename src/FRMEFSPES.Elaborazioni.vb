' Manages one spesometro elaboration at a time on a child form. First activation may show a notice
' and converts elaborations stored in the old TSCADEN format. Load sets module flags and company
' tax identifiers on the shared entity oCleSpes, and the toolbar handlers create, open, duplicate,
' save, restore or delete an elaboration. Data work is delegated to oCleSpes, whose dsShared
' tables and dttTestata header row feed the grids and labels. SetStato switches between the first
' sheet (nothing open) and the second sheet (one elaboration open), and pnSpes.Visible is the
' shared "open" flag read by closing, Escape and duplication. Modal dialogs receive oCleSpes
' through InitEntity and report back through its flags, such as bApspAnnullato, bNuspAnnullato and
' bDuplAnnullato.
Option Strict Off
Option Explicit On

#Region " Imports "
Imports System.Data.OleDb
Imports BERSSrv__FRWK
Imports SytaVan.CLN__STD
Imports SytaVan.CLU__STR
Imports SytaVan.CLDB__APP
Imports Microsoft.VisualBasic.Compatibility
Imports SytaVan.CLDP
Imports SytaVan.CLE__APP
Imports SytaVan.CLDB__SU
Imports SytaVan.CLE__BASE
Imports SytaVan.CLE__CLDP
Imports SytaVan.CLE__MENU
Imports SytaVan.CLE__PRVD
Imports SytaVan.CLU__SPES


#End Region

Partial Public Class FRMEFSPES
  Inherits SytaVan.FRM__CHIL
  '--------------------------------------------------------------------------------
  '--------------------------------------------------------------------------------
#Region " Init & Load "
  ''' <summary>
  ''' Runs on the form's first activation. It may show a notice, restores the zero-rows toggle, and
  ''' converts old TSCADEN elaborations for non-reseller installations.
  ''' </summary>
  Public Sub FRMEFSPES_ActivatedFirst(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ActivatedFirst

    ' The notice dialog is created even when it is not shown, so the Finally block always disposes
    ' it.
    Dim objChk As FRMEFMSG1 = CType(NTSNewFormModal("FRMEFMSG1"), FRMEFMSG1)
    Dim _CleClDp As New CLE__CLDP
    Dim dttScadenze As New DataTable
    Dim strAnni As String = ""

    Try
      '**** Messaggio da leggere SOLO in ambiente Rivenditore ****
      bRivenditore = IIf(oApp.ActKey.bRive = "N", False, True)
      ' bRivenditore is True for any ActKey.bRive value other than "N".
      If bRivenditore Then
        ' The per-company setting NoVisMess1 defaults to "0", so the notice appears until that
        ' setting is stored as a true value.
        If Not (CBool(oMenu.GetSettingBusDitt(DittaCorrente, "BSEFSPES", "RECENT", ".", "NoVisMess1", "0", " ", "0"))) Then
          objChk.Init(oMenu, _CleClDp, DittaCorrente, Nothing)
          objChk.InitEntity(oCleSpes)
          objChk.strPartitaIva = strAzPiva
          objChk.ShowDialog()
        End If
      End If

      PrelevaDatiDitta()

      ' Restores the last saved state of the zero-rows toggle and copies it to oCleSpes, so the
      ' entity sees the same value as the button.
      tlbConsRigheAZero.Down = CBool(oMenu.GetSettingBusDitt(DittaCorrente, "BSEFSPES", "RECENT", ".", "ConsRigheAZero", "0", " ", "0"))
      oCleSpes.bConsRigheAZero = tlbConsRigheAZero.Down

      '**** Verifico che lo studio non sia un rivenditore
      If Not bRivenditore Then

        '**** Se esistono dati nella tabella delle scadenze "TSCADEN", 
        '**** significa che vi sono degli spesimetri creati con vecchie versioni del programma e che 
        '**** vanno acquisiti al nuovo formato
        If oCleSpes.CheckDatiTscaden(DittaCorrente, dttScadenze) Then
          Dim _rows As DataRow()
          ' An empty filter sorted by xx_anno returns every row in year order. For example, years
          ' 2013 and 2012 build "2012, 2013, ".
          _rows = dttScadenze.Select("", "xx_anno")
          For Each _row As DataRow In _rows
            strAnni = strAnni & _row("xx_anno").ToString & ", "
          Next
          ' Removes the trailing ", ", so "2012, 2013, " becomes "2012, 2013". The length check
          ' avoids a negative Substring length when no rows were found.
          If strAnni.Length > 0 Then strAnni = strAnni.Substring(0, strAnni.Length - 2)
          oApp.MsgBoxInfo(oApp.Tr(Me, 130467769264189177, "Sono state trovate delle elaborazioni realizzate con precedenti versioni di |" & _
                                  oApp.NomeProcedura & "|: eseguo l'acquisizione dalle vecchie alle nuove tabelle (anni |" & strAnni & "|)"))
          ' The wait cursor covers only the import, and the Catch block also resets it if the
          ' import throws.
          Me.Cursor = Cursors.WaitCursor
          oCleSpes.ImportDatiTscaden(DittaCorrente)
          Me.Cursor = Cursors.Default
          oApp.MsgBoxInfo(oApp.Tr(Me, 130467770436327668, "Acquisizione terminata correttamente"))
        End If

      End If

    Catch ex As Exception
      ' Puts the cursor back before reporting, in case the exception came from inside the TSCADEN
      ' import.
      Me.Cursor = Cursors.Default
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      ' Runs on every exit path, so the notice dialog is released even when the notice was never
      ' shown.
      dttScadenze.Clear()
      If Not (objChk Is Nothing) Then objChk.Dispose()
      objChk = Nothing
    End Try

  End Sub

  '-------------------------------------------------------------------------
  Public Sub FRMEFSPES_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Holds the TABANAZ row used to read the company's VAT number and tax code.
    Dim dttAnagr As New DataTable
    Try
      ' ModuliExtDittaDitt returns a bit mask, and each And test against an EnumModuliExt flag is
      ' nonzero only when that module is active for the company.
      If oMenu.ModuliExtDittaDitt(DittaCorrente) And EnumModuliExt.ANG Then
        oCleSpes.bModuloANG = True
      Else
        oCleSpes.bModuloANG = False
      End If
      If oMenu.ModuliExtDittaDitt(DittaCorrente) And EnumModuliExt.BL Then
        oCleSpes.bModuloBL = True
      Else
        oCleSpes.bModuloBL = False
      End If

      ' InitControls runs with bModuloANG and bModuloBL already set, while bModuloSP still holds
      ' its earlier value.
      InitControls()

      If oMenu.ModuliExtDittaDitt(DittaCorrente) And EnumModuliExt.SP Then
        oCleSpes.bModuloSP = True
      Else
        oCleSpes.bModuloSP = False
      End If

      ' Clearing both identifiers first means they stay empty, not stale, when the TABANAZ lookup
      ' finds nothing.
      oCleSpes.strPartitaIvaAzienda = ""
      oCleSpes.strCodiceFiscaleAzienda = ""
      ' Only the first returned row is read for the VAT number and tax code.
      If oMenu.ValCodiceDb(DittaCorrente, DittaCorrente, "TABANAZ", "S", "", dttAnagr, "", "", "") Then
        oCleSpes.strPartitaIvaAzienda = CLN__STD.NTSCStr(dttAnagr.Rows(0)("tb_azpiva"))
        oCleSpes.strCodiceFiscaleAzienda = CLN__STD.NTSCStr(dttAnagr.Rows(0)("tb_azcodf"))
      End If
      ' The table is cleared and disposed here and again in Finally, so the error path releases it
      ' as well.
      dttAnagr.Clear()
      dttAnagr.Dispose()

      '**** Sistemazione nome dei quadri associato ad ogni modello
      oCleSpes.SistemaQuadri()

      ' The form always starts on the first sheet, with the elaboration toolbar items disabled.
      SetStato(0)

      '---- Disabilito il menu contestuale nelle griglie
      grvTestate.bGestCtrlAltClick = False
      grvRighe.bGestCtrlAltClick = False

      '---- Flag utilizzato per capire se le informazioni relative al 2015 sono state inserite 
      bRelInf2015 = CLN__STD.NTSCInt(Strings.Left(CType(oApp.Db, CLDB__APP.CLA__DBAS).Release.ToString, 2)) < 21

      ' bRelInf2015 compares the first two characters of the database release with 21. For
      ' example, a release starting with "20" gives 20 < 21, so sp_ftfg is hidden and the
      ' post-extraction check in tlbNuovo is skipped.
      If bRelInf2015 Then
        '**** Nascondo la colonna del Flag OUT
        sp_ftfg.Visible = False
      End If

      '---- Richiamo gestione roules del form
      GctlSetRoules()


    Catch ex As Exception
      ' Errors are reported, and Finally still releases dttAnagr.
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

    Finally
      dttAnagr.Clear()
      dttAnagr.Dispose()
    End Try
  End Sub

  '-------------------------------------------------------------------------
  ' 0 = primo foglio (nessuno spesometro aperto), 1 = secondo foglio (spesometro aperto).
  ' pnSpes.Visible e' il flag "spesometro aperto" letto da tutta la maschera.
  Public Overridable Sub SetStato(ByVal nStato As Integer)
    ' Any nStato other than 1 is treated as the first sheet.
    Dim bAperto As Boolean = (nStato = 1)
    Try
      ' bOnLoading stays True while radio buttons and data sources change. Finally resets it even
      ' if an exception occurs.
      bOnLoading = True
      If Not bAperto Then
        ' The grids and data controls are unbound before their backing tables are removed from
        ' dsTestate and dsRighe.
        grTestate.DataSource = Nothing
        grRighe.DataSource = Nothing
        dcTestate.DataSource = Nothing
        dcRighe.DataSource = Nothing
        dsTestate.Tables.Clear()
        dsRighe.Tables.Clear()
        ' Unchecks all eleven quadro buttons so that no quadro stays selected once nothing is
        ' open.
        For Each op As NTSRadioButton In New NTSRadioButton() {opFA, opSA, opBL, opFE, opFR, opNE, opNR, opDF, opFN, opSE, opTU}
          op.Checked = False
        Next
        lbIdelab.Text = "N° ELABORAZIONE:"
        lbAnno.Text = "ANNO:"
        lbMese.Text = "MESE/TRIMESTRE:"
        edDescr.Text = ""
      End If
      ' Every check of pnSpes.Visible in this form relies on this assignment.
      pnSpes.Visible = bAperto

      '**** Con uno spesometro aperto non se ne puo' creare o aprire un altro
      tlbNuovo.Enabled = Not bAperto
      ' New and Open are the opposites of the editing items below: exactly one group is enabled in
      ' either state.
      tlbApri.Enabled = Not bAperto
      ' These items act on an open elaboration, so they are enabled only on the second sheet.
      For Each tlb As DevExpress.XtraBars.BarItem In New DevExpress.XtraBars.BarItem() {tlbSalva, tlbRipristina, tlbCancella, tlbInsQuadro, tlbDelQuadro, _
          tlbZoom, tlbTrovaPICF, tlbRecordNuovo, tlbRecordSalva, tlbRecordRipristina, tlbRecordCancella, tlbSelAll, tlbDesAll, _
          tlbAggAnagra, tlbApriAnagra, tlbApriPrinot, tlbRegistrazioniEscluse}
        tlb.Enabled = bAperto
      Next
    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      bOnLoading = False
    End Try
  End Sub

  '-------------------------------------------------------------------------
  ' Dati della ditta legati alla chiave di attivazione: la partita iva della chiave
  ' viene confrontata con quella indicata nel file telematico.
  Public Overridable Sub PrelevaDatiDitta()
    Try
      ' strAzPiva is later handed to the notice dialog as strPartitaIva. A missing key value ends
      ' in GestError rather than an unhandled exception.
      strAzPiva = oApp.ActKey.strPartitaIva.Trim
    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  '-------------------------------------------------------------------------
  ' Dati dello spesometro aperto nel pannello di testata
  Public Overridable Sub RiempiDescrizioniTestata(ByVal lIdelab As Integer, ByVal strDescriz As String, ByVal nAnno As Integer, ByVal strTipocom As String, ByVal strFormato As String, ByVal nMese As Integer)
    ' Index 0 is empty, 1–12 are months and 13–16 are quarters. For example, nMese = 14 shows
    ' "Aprile-Maggio-Giugno".
    Dim strMesi As String() = {"", "Gennaio", "Febbraio", "Marzo", "Aprile", "Maggio", "Giugno", "Luglio", "Agosto", "Settembre", "Ottobre", "Novembre", "Dicembre", _
                               "Gennaio-Febbraio-Marzo", "Aprile-Maggio-Giugno", "Luglio-Agosto-Settembre", "Ottobre-Novembre-Dicembre"}
    Try
      lbIdelab.Text = "N° ELABORAZIONE: " & lIdelab.ToString
      edDescr.Text = strDescriz
      lbAnno.Text = "ANNO: " & nAnno.ToString
      ' IIf evaluates both branches, so the clamp keeps the index valid even when the value is
      ' discarded. For example, nMese = 20 indexes element 16, but the condition is False and the
      ' label shows nothing after the prefix.
      lbMese.Text = "MESE/TRIMESTRE: " & IIf(nMese > 0 And nMese <= 16, strMesi(Math.Max(0, Math.Min(16, nMese))), "").ToString
      ' Any strTipocom other than O, S or A leaves lbTipocom's previous text unchanged.
      Select Case strTipocom
        Case "O" : lbTipocom.Text = "Ordinaria"
        Case "S" : lbTipocom.Text = "Sostitutiva"
        Case "A" : lbTipocom.Text = "Annullamento"
      End Select
      ' Only "B" counts as analytic data; every other value, including an empty string, shows
      ' aggregated data.
      lbFormato.Text = IIf(strFormato = "B", "Dati analitici", "Dati aggregati").ToString
      opTipocom.Checked = True
      opFormato.Checked = True
      ' Once an elaboration is shown, its type and format options are checked and locked.
      opTipocom.Enabled = False
      opFormato.Enabled = False
      ' The values are copied into form fields so later methods can read the open elaboration's
      ' year, month, type and format.
      Me.nAnno = nAnno
      Me.nMese = nMese
      Me.strTipocom = strTipocom
      Me.strFormato = strFormato
    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  '-------------------------------------------------------------------------
  ' Mostra un riquadro per ogni quadro presente nello spesometro e apre il primo
  Public Overridable Sub ApriDataSet()
    ' The three arrays are parallel, so index n names the same quadro in each, and their order
    ' sets the top-to-bottom stacking of the frames.
    Dim fmQuadri As NTSGroupBox() = {fmFA, fmSA, fmBL, fmFE, fmFR, fmNE, fmNR, fmDF, fmFN, fmSE, fmTU}
    Dim opQuadri As NTSRadioButton() = {opFA, opSA, opBL, opFE, opFR, opNE, opNR, opDF, opFN, opSE, opTU}
    Dim strQuadri As String() = {"FA", "SA", "BL", "FE", "FR", "NE", "NR", "DF", "FN", "SE", "TU"}
    Dim strPrimo As String = ""
    Dim nTop As Integer = 0
    Try
      bOnLoading = True
      For n As Integer = 0 To strQuadri.Length - 1
        '**** Un quadro e' presente se ha testate oppure se la testata dell'elaborazione lo indica
        Dim bPresente As Boolean = oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = " & CStrSQL(strQuadri(n))).Length > 0
        ' A brand-new elaboration reaches this point before tlbNuovo adds its header row. In that
        ' case only SPTESTATE rows decide whether a quadro is present.
        If oCleSpes.dttTestata.Rows.Count > 0 Then
          ' The column name is built from the code, such as spt_quadroFA. A value of "S" forces
          ' the quadro to show even when it has no headers.
          If NTSCStr(oCleSpes.dttTestata.Rows(0)("spt_quadro" & strQuadri(n))) = "S" Then bPresente = True
        End If
        opQuadri(n).Checked = False
        fmQuadri(n).Visible = bPresente
        If bPresente Then
          ' Visible frames are stacked 37 pixels apart. For example, with only FA and BL present,
          ' FA is at 0, BL is at 37 and fmFrame1 ends at 79.
          fmQuadri(n).Top = nTop
          nTop += 37
          If strPrimo = "" Then strPrimo = strQuadri(n)
        Else
          ' Hidden frames are also moved off-screen to -1000, so they do not leave a gap in the
          ' stack.
          fmQuadri(n).Top = -1000
        End If
      Next
      fmFrame1.Top = nTop + 5

      ' With no quadro present, both grids are emptied and the method exits. Finally still resets
      ' bOnLoading.
      If strPrimo = "" Then
        '**** Nessun quadro: griglie vuote
        grTestate.DataSource = Nothing
        grRighe.DataSource = Nothing
        dsTestate.Tables.Clear()
        dsRighe.Tables.Clear()
        Exit Sub
      End If
      ' The first present quadro is checked while bOnLoading is still True.
      opQuadri(Array.IndexOf(strQuadri, strPrimo)).Checked = True
      ' The flag is lowered before ApriTestata, so ApriTestata runs with bOnLoading False.
      bOnLoading = False
      ApriTestata(strPrimo)
    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      bOnLoading = False
    End Try
  End Sub

  '-------------------------------------------------------------------------
  ' bRiapri = False: chiede lo spesometro da aprire; True: riapre oCleSpes.lApspIdelab
  Public Overridable Function Apri(ByVal bRiapri As Boolean) As Boolean
    ' The picker dialog is used only when bRiapri is False, and Finally disposes it on every path.
    Dim objApsp As FRMEFAPSP = Nothing
    Try
      If Not bRiapri Then
        objApsp = CType(NTSNewFormModal("FRMEFAPSP"), FRMEFAPSP)
        objApsp.Init(oMenu, New CLE__CLDP, DittaCorrente, Nothing)
        objApsp.InitEntity(oCleSpes)
        objApsp.ShowDialog()
        ' The dialog reports a cancel through bApspAnnullato and the chosen elaboration through
        ' lApspIdelab.
        If oCleSpes.bApspAnnullato Then Return False
      End If

      ' With bRiapri True, lApspIdelab holds the id left by Salva or by the duplication path, so
      ' no dialog is needed.
      If Not oCleSpes.ApriElaborazione(oCleSpes.lApspIdelab) Then Return False
      ' An opened elaboration is an existing one, so Ripristina and its prompt treat it as already
      ' saved.
      oCleSpes.bNew = False

      SetStato(1)
      ' This assumes ApriElaborazione left at least one row in dttTestata. If it did not, the
      ' Catch block reports the error and the function returns False after the form is already on
      ' the second sheet.
      With oCleSpes.dttTestata.Rows(0)
        RiempiDescrizioniTestata(NTSCInt(.Item("spt_idelab")), NTSCStr(.Item("spt_descriz")), NTSCInt(.Item("spt_anno")), _
                                 NTSCStr(.Item("spt_tipocom")), NTSCStr(.Item("spt_formato")), NTSCInt(.Item("spt_mese")))
      End With
      ' ApriDataSet runs after the labels are filled. It shows the present quadri and opens the
      ' first one.
      ApriDataSet()
      Return True
    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      Return False
    Finally
      If Not (objApsp Is Nothing) Then objApsp.Dispose()
      objApsp = Nothing
    End Try
  End Function

  '-------------------------------------------------------------------------
  ' Salva l'intero spesometro; con bChiudi torna al primo foglio
  Public Overridable Function Salva(ByVal bChiudi As Boolean) As Boolean
    Try
      ' Pending edits in the header and detail grids are committed first. A failure in either
      ' stops the save before anything is written.
      If Not SalvaRigaTestata() Then Return False
      If Not SalvaRigaRighe() Then Return False

      ' The description is taken from the edit box. AcceptChanges marks the header row as
      ' unchanged before SalvaElaborazione writes the elaboration.
      oCleSpes.dttTestata.Rows(0)("spt_descriz") = edDescr.Text
      oCleSpes.dttTestata.AcceptChanges()
      If Not oCleSpes.SalvaElaborazione() Then Return False

      '**** lIdelab e bNew restano come sono: chi chiama Salva li legge subito dopo
      oCleSpes.lApspIdelab = oCleSpes.lIdelab
      ' With bChiudi False the elaboration stays open on the second sheet.
      If bChiudi Then SetStato(0)
      Return True
    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
      Return False
    End Try
  End Function

  '-------------------------------------------------------------------------
  ' Abbandona le modifiche in memoria: uno spesometro nuovo non viene salvato, uno aperto resta come salvato
  Public Overridable Sub Ripristina()
    Try
      ' bInRipristino is True only while the elaboration is being closed. Finally resets it even
      ' on error.
      bInRipristino = True
      oCleSpes.ChiudiElaborazione()
      oCleSpes.bNew = False
      SetStato(0)
    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    Finally
      bInRipristino = False
    End Try
  End Sub

#End Region
  '--------------------------------------------------------------------------------
#Region " Form Eventi "
  Public Sub FRMEFSPES_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    Try
      ' An open elaboration blocks closing until the user saves or restores it.
      If pnSpes.Visible Then
        oApp.MsgBoxInfo(oApp.Tr(Me, 130241657029402522, "Salvare o ripristinare lo spesometro, prima di chiudere il programma."))
        e.Cancel = True
      End If
    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Sub FRMEFSPES_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    Try
      ' Escape closes the form only from the first sheet. While an elaboration is open, the key is
      ' ignored.
      If e.KeyCode = Keys.Escape And (Not pnSpes.Visible) Then
        Close()
      End If
    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

#End Region
  '--------------------------------------------------------------------------------
#Region " Eventi ToolBar "

  ''' <summary>
  ''' Creates a new elaboration. A dialog gathers its parameters, then either an annulment file is
  ''' generated or the data are extracted, shown and given a new in-memory header row.
  ''' </summary>
  Public Sub tlbNuovo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbNuovo.ItemClick
    Dim _nMese As Integer = 0
    Dim oCleClDp As CLE__CLDP
    Dim objForm As FRMEFNUSP = Nothing

    Try

      '**** Come prima operazione rimetto ad 1 i numeratori per tutti gli studi
      '****  per segnalare che e' stato richiamato il form dove va in override il modulo
      '****  MAWEB
      oCleSpes.AzzeraNumeratore()

      objForm = CType(NTSNewFormModal("FRMEFNUSP"), FRMEFNUSP)
      oCleClDp = New CLE__CLDP

      objForm.Init(oMenu, oCleClDp, DittaCorrente, Nothing)
      objForm.InitEntity(oCleSpes)
      objForm.ShowDialog()

      ' The dialog reports a cancel through bNuspAnnullato, and nothing has been extracted yet.
      If oCleSpes.bNuspAnnullato Then
        '-- Si è scelto di annullare l'inserimento della nuova elaborazione
        Exit Sub
      End If

      ' The id is set before the branch, so the annulment path below also uses the new
      ' elaboration's id.
      oCleSpes.lIdelab = oCleSpes.lNuspIdelab

      ' An annulment ("A") only generates the file. It does not extract data or open the second
      ' sheet.
      If oCleSpes.strNuspTipocom = "A" Then
        '**** Adesso effetturo la generazione del tracciato come richiesto 
        GeneraFile(True)

        Exit Sub
      Else
        ' OTTIMIZ. E VEL. Spesometro e relativi dati (decidere se estrarre la variazione del codice fiscale)
        oCleSpes.bAggiornaDaANASTO = False
        ' The question is asked only when the ANG module is active; otherwise bAggiornaDaANASTO
        ' stays False.
        If oCleSpes.bModuloANG Then
          If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 130234538862196943, "Attenzione!" & vbCrLf & "E' attivo il modulo delle 'Anagrafiche Generali'." & vbCrLf & "Aggiornare i dati estratti dallo storico?" & vbCrLf & "N.B.: L'elaborazione potrebbe risultare molto lenta!")) = Windows.Forms.DialogResult.Yes Then oCleSpes.bAggiornaDaANASTO = True
        End If
      End If

      '-- Si è scelto di continuare con il nuovo spesometro 
      oCleSpes.bNew = True


      '**** Adesso eseguo l'estrazioni dei dati
      lbStatus.Text = "Elaborazione/estrazione dati in corso..."
      ' Refresh paints the status text and wait cursor before the extraction runs.
      Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
      Me.Refresh()
      ' If extraction fails, the status and cursor are restored and the form stays on the first
      ' sheet.
      If Not oCleSpes.EstraiDati() Then
        lbStatus.Text = ""
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Refresh()
        Exit Sub
      End If

      '**** Controllo congruenza dati post-estrazione
      If Not bRelInf2015 Then
        ' The check runs only when bRelInf2015 is False. The cursor is returned to default so the
        ' user can answer the prompt.
        lbStatus.Text = "Controllo congruenza dati post-estrazione in corso..."
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Refresh()
        If oCleSpes.ScriviLogPostEstrazione() Then
          If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 130783345642782688, "Attenzione!" & vbCrLf & "Esistono dati incongruenti nello spesometro corrente." & vbCrLf & "Visualizzare il file di LOG con l'elenco dei dati non corretti?")) = Windows.Forms.DialogResult.Yes Then
            ' Opens the log file with whichever program the system associates with it.
            System.Diagnostics.Process.Start(oCleSpes.strNomeFileLOG)
          End If
        End If
      End If

      lbStatus.Text = ""
      Me.Cursor = System.Windows.Forms.Cursors.Default
      Me.Refresh()

      '**** Passo al secondo foglio solo in caso di corretta estrazione 
      SetStato(1)


      '**** Sistema mese
      If oCleSpes.bNuspBlackList Or oCleSpes.bNuspAcquistiRSM Then _nMese = NTSCInt(IIf(oCleSpes.bNuspBlackList, oCleSpes.nNuspMeseBL, oCleSpes.nNuspMeseSE))
      If oCleSpes.strNuspTipocom = "A" Then
        _nMese = oCleSpes.nNuspMeseAnnullamento
      End If
      ' When both the black-list and RSM flags are set, the black-list month wins. For example,
      ' nNuspMeseBL = 3 gives _nMese = 3, and with neither flag set the month stays 0.
      RiempiDescrizioniTestata(oCleSpes.lNuspIdelab, oCleSpes.strNuspDescriz, oCleSpes.nNuspAnno, oCleSpes.strNuspTipocom, oCleSpes.strNuspFormato, _nMese)

      '---- CARICO LE TABELLE DI RIFERIMENTO ----
      ApriDataSet()

      '-- Settaggio testata elaborazione
      oCleSpes.dttTestata.Rows.Add()
      ' The row just added is the last one in dttTestata.
      With oCleSpes.dttTestata.Rows(oCleSpes.dttTestata.Rows.Count - 1)
        .Item("codditt") = DittaCorrente
        .Item("spt_idelab") = oCleSpes.lNuspIdelab
        ' The elaboration date is stored as today's short date string.
        .Item("spt_dataelab") = Now().ToShortDateString
        .Item("spt_descriz") = oCleSpes.strNuspDescriz
        .Item("spt_anno") = oCleSpes.nNuspAnno
        .Item("spt_mese") = 0
        ' Uses the same month choice as the label above: the black-list month wins over the RSM
        ' month.
        If oCleSpes.bNuspBlackList Or oCleSpes.bNuspAcquistiRSM Then
          If oCleSpes.bNuspBlackList Then
            .Item("spt_mese") = oCleSpes.nNuspMeseBL
          Else
            .Item("spt_mese") = oCleSpes.nNuspMeseSE
          End If
        End If
        If oCleSpes.strNuspTipocom = "A" Then
          .Item("spt_mese") = oCleSpes.nNuspMeseAnnullamento
        End If
        .Item("spt_tipocom") = oCleSpes.strNuspTipocom
        .Item("spt_protcom") = oCleSpes.strNuspProtcom
        .Item("spt_protdoc") = oCleSpes.lNuspProtdoc

        '-- Recupero quali tabelle sono state estratte 
        .Item("spt_quadroFA") = IIf(oCleSpes.dsShared.Tables("SPRIGHE").Select("sp_quadro = 'FA'").Length = 0, "N", "S").ToString
        ' Like FA, each spt_quadroXX column gets "S" when SPRIGHE has at least one row with that
        ' code, and "N" otherwise.
        .Item("spt_quadroSA") = IIf(oCleSpes.dsShared.Tables("SPRIGHE").Select("sp_quadro = 'SA'").Length = 0, "N", "S").ToString

        .Item("spt_quadroBL") = IIf(oCleSpes.dsShared.Tables("SPRIGHE").Select("sp_quadro = 'BL'").Length = 0, "N", "S").ToString

        .Item("spt_quadroFE") = IIf(oCleSpes.dsShared.Tables("SPRIGHE").Select("sp_quadro = 'FE'").Length = 0, "N", "S").ToString
        .Item("spt_quadroFR") = IIf(oCleSpes.dsShared.Tables("SPRIGHE").Select("sp_quadro = 'FR'").Length = 0, "N", "S").ToString

        .Item("spt_quadroNE") = IIf(oCleSpes.dsShared.Tables("SPRIGHE").Select("sp_quadro = 'NE'").Length = 0, "N", "S").ToString
        .Item("spt_quadroNR") = IIf(oCleSpes.dsShared.Tables("SPRIGHE").Select("sp_quadro = 'NR'").Length = 0, "N", "S").ToString

        .Item("spt_quadroDF") = IIf(oCleSpes.dsShared.Tables("SPRIGHE").Select("sp_quadro = 'DF'").Length = 0, "N", "S").ToString
        .Item("spt_quadroFN") = IIf(oCleSpes.dsShared.Tables("SPRIGHE").Select("sp_quadro = 'FN'").Length = 0, "N", "S").ToString
        .Item("spt_quadroSE") = IIf(oCleSpes.dsShared.Tables("SPRIGHE").Select("sp_quadro = 'SE'").Length = 0, "N", "S").ToString
        .Item("spt_quadroTU") = IIf(oCleSpes.dsShared.Tables("SPRIGHE").Select("sp_quadro = 'TU'").Length = 0, "N", "S").ToString

        .Item("spt_formato") = oCleSpes.strNuspFormato
        ' Rounding down is stored as "S", anything else as "N".
        .Item("spt_arr") = IIf(oCleSpes.bNuspArrotondamentoDifetto, "S", "N").ToString

        ' "A" is stored when nNuspUsa equals EnOpzEstr.ANNO; every other option is stored as "E".
        .Item("spt_opzestr") = IIf(oCleSpes.nNuspUsa = CLU__SPES.EnOpzEstr.ANNO, "A", "E").ToString

        ' The remaining numeric header fields start at zero.
        .Item("spt_pariva") = 0
        .Item("spt_codcarrappr") = 0
        .Item("spt_impegno") = 0
        .Item("spt_numcaf") = 0
      End With

      ' AcceptChanges marks the new row as unchanged. It is written only later, when Salva calls
      ' SalvaElaborazione.
      oCleSpes.dttTestata.AcceptChanges()

      oCleSpes.strFormato = oCleSpes.strNuspFormato

      '**** Tolgo la possibilita' di aggiungere o togliere i quadri, solo in fase di nuovo inserimento
      GctlSetVisEnab(tlbInsQuadro, False)
      ' Both quadro buttons are turned off after creation, overriding the enabling that
      ' SetStato(1) applied to them.
      GctlSetVisEnab(tlbDelQuadro, False)

    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

    Finally
      ' Runs on every exit path, including the early Exit Sub branches, so status, cursor and
      ' dialog are always reset.
      lbStatus.Text = ""
      Me.Cursor = System.Windows.Forms.Cursors.Default
      Me.Refresh()
      If Not (objForm Is Nothing) Then objForm.Dispose()
      objForm = Nothing
    End Try
  End Sub
  '---------------------------------------------------------------------------------------------------------

  Public Sub tlbDuplica_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbDuplica.ItemClick

    ' Remembers the open elaboration, so a cancelled duplication can reopen it.
    Dim _nIdElab As Integer = 0
    Dim objDupl As FRMEFDUPL = Nothing
    Dim _CleClDp As CLE__CLDP

    Try

      '**** Controllo se esiste la testata altrimenti chiudo il form
      oCleSpes.lDuplIdelabIn = NTSCInt(IIf(Not pnSpes.Visible, 0, oCleSpes.lIdelab))

      '**** Guardo se sono in MODIFICA delle informazioni elaborazione
      If pnSpes.Visible Then _nIdElab = oCleSpes.lIdelab

      '---- Se sono in sola visualizzazione delle elaborazioni visualizzo 
      '     il SELECT, mentre se hanno aperto l'elaborazione per la 
      '     modifica salvo la stessa....
      If pnSpes.Visible Then
        '---- Salvo l'elaborazione prima di duplicarla......
        If Not Salva(True) Then
          ' A failed save leaves the form on the second sheet, because Salva changes the sheet
          ' only after it succeeds.
          Exit Sub
        End If
      Else
        '---- Se non ho un elaborazione attiva non si puo duplicare uno spesometro.....
        If Not (oCleSpes.ElaborazioniEsistenti()) Then
          ' With nothing open and no stored elaborations, there is nothing to duplicate.
          oApp.MsgBoxInfo(oApp.Tr(Me, 130391822854787272, "Attenzione!" & vbCrLf & "Non esistono elaborazioni da duplicare." & vbCrLf & "Operazione annullata."))
          Exit Sub
        End If
      End If

      ' The duplication dialog works on oCleSpes, with lDuplIdelabIn as the source: 0 when nothing
      ' was open.
      objDupl = CType(NTSNewFormModal("FRMEFDUPL"), FRMEFDUPL)
      _CleClDp = New CLE__CLDP

      objDupl.Init(oMenu, _CleClDp, DittaCorrente, Nothing)
      '**** Inizializzazione dei dati della classe della nuova entity
      objDupl.InitEntity(oCleSpes)
      objDupl.ShowDialog()

      ' On cancel, an elaboration that was open before is reopened through Apri(True), using the
      ' id Salva stored in lApspIdelab.
      If oCleSpes.bDuplAnnullato Then
        oApp.MsgBoxInfo(oApp.Tr(Me, 130391815417768841, "Operazione di duplicazione annullata."))
        If (_nIdElab > 0) Then Apri(True)
        Exit Sub
      End If

      Me.Cursor = Cursors.WaitCursor
      Me.Refresh()
      ' After a successful duplication, Apri(True) opens whatever id oCleSpes.lApspIdelab holds at
      ' that point.
      If (oCleSpes.DuplicaElaborazione()) Then Apri(True)

    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)

    Finally
      ' Restores the cursor and disposes the dialog on every path, including the early exits.
      Me.Cursor = Cursors.Default
      Me.Refresh()
      If Not (objDupl Is Nothing) Then objDupl.Dispose()
      objDupl = Nothing
    End Try
  End Sub

  Public Sub tlbApri_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbApri.ItemClick
    Try
      ' Apri manages the sheet change itself, so its Boolean result is not needed here.
      Apri(False)
    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Sub tlbSalva_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbSalva.ItemClick
    Try
      ' Saves and returns to the first sheet. On failure, the elaboration stays open.
      Salva(True)
    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Sub tlbRipristina_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRipristina.ItemClick
    Try
      ' A new elaboration and an opened one get different prompts. Both default to No, and No
      ' leaves everything as it is.
      If oCleSpes.bNew Then
        If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 130239677751010674, "Annullare l'inserimento del nuovo spesometro?")) = Windows.Forms.DialogResult.No Then
          Exit Sub
        End If
      Else
        If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 130239678332517378, "Annullare eventuali modifiche apportate allo spesometro?")) = Windows.Forms.DialogResult.No Then
          Exit Sub
        End If
      End If
      ' Ripristina discards the in-memory elaboration and returns to the first sheet.
      Ripristina()
    Catch ex As Exception
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

  Public Sub tlbCancella_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbCancella.ItemClick
    Try
      ' After confirmation, the open elaboration's header and detail rows are deleted, and the
      ' form then returns to the first sheet.
      If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 130241476690610679, "Confermare la cancellazione dello spesometro?")) = Windows.Forms.DialogResult.No Then
        Exit Sub
      End If

      '-- Cancellazione TESTATA/RIGHE dello SPESOMETRO 
      oCleSpes.CancellaElaborazione()
      '-- Adesso riposiziono sul primo foglio
      SetStato(0)
    Catch ex As Exception
      ' Errors from the deletion are reported here.
      GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
    End Try
  End Sub

#End Region
End Class

' Handles the toolbar and option-button events of the Spesometro form: refreshing the master data
' of the accounts in the open Spesometro, opening the customer/supplier record or the Prima
' Nota/Fattura Figurativa registration of a grid row, generating the file, recalculating header
' totals, listing excluded registrations, printing the brogliaccio, and switching the quadro shown
' in the grids. Almost every handler first checks pnSpes.Visible, which is false when no
' Spesometro is open. Each then saves pending edits (Salva, SalvaRigaTestata or SalvaRigaRighe)
' and stops if the save fails. The handlers share the oCleSpes entity: they set its flags and
' idelab/year fields before calling its methods or passing it to a child dialog, and some of them
' call Apri(True) afterwards to reload the form.
Imports SytaVan.CLN__STD
Imports System.IO
Imports SytaVan.CLN__CL

Partial Public Class FRMEFSPES
    Inherits SytaVan.FRM__CHIL

    '-------------------------------------------------------------------------------------------------
    ' EVENTI MENU.
    '-------------------------------------------------------------------------------------------------
    ' ---------------------------------------------------------------------------------------
    ' Aggiornamento dei dati anagrafici relativi ai conti presenti all'interno dello Spesometro corrente
    ' ---------------------------------------------------------------------------------------
    Public Overridable Sub tlbAggAnagra_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbAggAnagra.ItemClick
        ' Every failure below, including failures inside Salva, AggiornaAnagrafiche and Apri, is
        ' caught once and reported through GestError.
        Try
            ' Connessione negata: esco
            If Not pnSpes.Visible Then Exit Sub
            ' In aggiunta verifico se devo prelevare lo storico 
            ' anagrafico dalle Anagrafiche Generali
            If Not oCleSpes.bModuloANG Then
                ' When bModuloANG is false the user only confirms, and bAggiornaDaANASTO is left
                ' as it was, so any value set on an earlier run stays in force.
                If oApp.MsgBoxInfoYesNo_DefYes(oApp.Tr(Me, 130246724912808426, "Procedere con l'aggiornamento dei dati anagrafici" & vbCrLf & _
                                                      "relativi a TUTTI i conti dello Spesometro corrente?")) = System.Windows.Forms.DialogResult.No _
                                                      Then Exit Sub
            Else
                ' Yes and No store the choice in oCleSpes.bAggiornaDaANASTO before the save and
                ' the update below run; Cancel leaves the handler without saving anything.
                Select Case oApp.MsgBoxInfoYesNoCancel_DefYes(oApp.Tr(Me, 130246809467854664, "Procedere con l'aggiornamento dei dati anagrafici" & vbCrLf & _
                                                                                              "relativi a TUTTI i conti dello Spesometro corrente," & vbCrLf & _
                                                                                              "prelevando i dati dallo storico dalle 'Anagrafiche Generali'?" & vbCrLf & _
                                                                                              "Premendo 'Sì' i dati saranno prelevati dalle 'Anagrafiche Generali'" & vbCrLf & _
                                                                                              "Premendo 'No' i dati NON saranno prelevati dalle 'Anagrafiche Generali'" & vbCrLf & _
                                                                                              "Premendo 'Annulla' non si procederà all'aggiornamento dei dati."))
                    Case System.Windows.Forms.DialogResult.Yes : oCleSpes.bAggiornaDaANASTO = True
                    Case System.Windows.Forms.DialogResult.No : oCleSpes.bAggiornaDaANASTO = False
                    Case System.Windows.Forms.DialogResult.Cancel : Exit Sub
                End Select
            End If
            ' For a new Spesometro the idelab comes from lNuspIdelab. For an existing one it comes
            ' from lIdelab, so the copy back into lIdelab two lines below changes nothing. For a
            ' new one that copy makes lIdelab name the new elaboration before Salva runs.
            If oCleSpes.bNew Then
                oCleSpes.lApspIdelab = oCleSpes.lNuspIdelab
            Else
                oCleSpes.lApspIdelab = oCleSpes.lIdelab
            End If
            oCleSpes.lIdelab = oCleSpes.lApspIdelab
            'Salvataggio del record
            If Not Salva(False) Then Exit Sub
            'Aggiornamento dati anagrafici relativi ai conti presenti all'interno
            'dello Spesometro corrente. Eventuali dati anagrafici non presenti sul DB
            'relativi ad alcuni conti verranno aggiunti.
            oCleSpes.AggiornaAnagrafiche()
            ' Reloads the form after the update, so the grids show the refreshed master data.
            Apri(True)

        Catch ex As Exception
            GestError(ex, Me)
        End Try
    End Sub
    ' ---------------------------------------------------------------------------------------
    ' Apertura della scheda anagrafica relativa al Cliente/Fornitore di riga
    ' ---------------------------------------------------------------------------------------
    Public Overridable Sub tlbApriAnagra_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbApriAnagra.ItemClick
        ' dt receives the ANAGRA row found by ValCodiceDb. The Finally block clears and disposes
        ' it on every exit path, including the Exit Sub statements inside Try.
        Dim dt As New DataTable
        Dim conto As Int32 = 0
        Try
            ' Connessione negata: esco
            If Not pnSpes.Visible Then Exit Sub
            ' One of the two grids must have focus so the code knows which row's account to open.
            ' If neither has focus, the user gets a message and nothing is opened.
            If Not grTestate.Focused And Not grRighe.Focused Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130247476206424313, "Attenzione!" & vbCrLf & _
                                            "Posizionarsi su una griglia prima di procedere all'apertura dei dati anagrafici relativi al Cliente/Fornitore di riga."))
                Exit Sub
            Else
                ' From the header grid, the current header row is saved first. Each of the guards
                ' that follow (table missing, no rows, no value in the focused spt_quadro cell, no
                ' current data row) makes the handler exit quietly.
                If grTestate.Focused Then
                    'Salvataggio del record
                    If Not SalvaRigaTestata() Then Exit Sub
                    If dsTestate.Tables("SPTESTATE") Is Nothing Then Exit Sub
                    If dsTestate.Tables("SPTESTATE").Rows.Count = 0 Then Exit Sub
                    If grvTestate.GetFocusedRowCellValue(spt_quadro) Is Nothing Then Exit Sub
                    If IsNothing(grvTestate.NTSGetCurrentDataRow()) Then Exit Sub
                    ' conto stays 0 when spt_conto is blank and converts to 0. Otherwise the
                    ' column is converted to an integer, so a stored "00012345" gives 12345.
                    If CLN__STD.NTSCStr(grvTestate.NTSGetCurrentDataRow()("spt_conto")).Trim = "" And _
                        CLN__STD.NTSCInt(grvTestate.NTSGetCurrentDataRow()("spt_conto")) = 0 Then
                    Else
                        conto = CLN__STD.NTSCInt(grvTestate.NTSGetCurrentDataRow()("spt_conto"))
                    End If
                End If
                ' Tested after the header grid, so if the row grid has focus its sp_conto is the
                ' value that gets used.
                If grRighe.Focused Then
                    'Salvataggio del record
                    Call SalvaRigaRighe()
                    ' The result of this save decides whether to go on; a failed save leaves conto
                    ' unused and nothing is opened.
                    If Not SalvaRigaRighe() Then Exit Sub
                    If dsRighe.Tables("SPRIGHE") Is Nothing Then Exit Sub
                    If dsRighe.Tables("SPRIGHE").Rows.Count = 0 Then Exit Sub
                    If grvRighe.GetFocusedRowCellValue(sp_progr) Is Nothing Then Exit Sub
                    If IsNothing(grvRighe.NTSGetCurrentDataRow()) Then Exit Sub
                    If CLN__STD.NTSCStr(grvRighe.NTSGetCurrentDataRow()("sp_conto")).Trim = "" And _
                        CLN__STD.NTSCInt(grvRighe.NTSGetCurrentDataRow()("sp_conto")) = 0 Then
                    Else
                        conto = CLN__STD.NTSCInt(grvRighe.NTSGetCurrentDataRow()("sp_conto"))
                    End If
                End If
                ' A row without an account, or whose account converts to 0, cannot open a
                ' master-data record, so the user gets a message instead.
                If conto = 0 Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130247480041190703, "Attenzione!" & vbCrLf & _
                                                "La riga corrente non possiede un numero conto Cliente/Fornitore valido.." & vbCrLf & _
                                                "Apertura anagrafica relativa non possibile."))
                    Exit Sub
                End If

                ' Checks the account code against ANAGRA for the current company and fills dt. The
                ' call below reads dt.Rows(0), so it runs only when this check succeeds.
                If Not oMenu.ValCodiceDb(CLN__STD.NTSCStr(conto), DittaCorrente, "ANAGRA", "N", "", dt, "", "", "") Then Exit Sub

                ' Builds the options as "APRI;" plus an_tipo from the found row plus the account
                ' padded to nine digits; account 12345 becomes "000012345" in the last field.
                oMenu.RunChild("BS--CLIE", "CLS--CLIE", oApp.Tr(Me, 130247484754181424, "Anagrafica Clienti/Fornitori"), DittaCorrente, "", "", Nothing, "APRI;" & CLN__STD.NTSCStr(dt.Rows(0)("an_tipo")) & ";" & CLN__STD.NTSCStr(conto).PadLeft(9, "0"c), True, True)

            End If

        Catch ex As Exception
            GestError(ex, Me)
        Finally
            ' Runs after both normal and early exits, and after errors, so the temporary table is
            ' always released.
            dt.Clear()
            dt.Dispose()
        End Try
    End Sub
    ' ---------------------------------------------------------------------------------------
    ' Apertura della registrazione di Prima Nota/Fattura Figurativa associata al conto selezionato
    ' ---------------------------------------------------------------------------------------
    Public Overridable Sub tlbApriPrinot_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbApriPrinot.ItemClick
        ' devo capire se apro la fattura figurativa o la prima nota
        Dim bIsFatturaFigurativa As Boolean = False
        ' Filled only when the row has a registration; carries the opening options passed to the
        ' child form.
        Dim strOpzioni As String = ""
        Try
            ' Connessione negata: esco
            If Not pnSpes.Visible Then Exit Sub
            ' Only detail rows carry a registration date and number, so the row grid must have
            ' focus.
            If Not grRighe.Focused Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130244929787933226, "Attenzione!" & vbCrLf & _
                                                "Posizionarsi sulla griglia del dettaglio," & vbCrLf & _
                                                "prima di procedere all'apertura della registrazione di Prima Nota associata."))
                Exit Sub
            End If
            If Not SalvaRigaRighe() Then Exit Sub
            If dsRighe.Tables("SPRIGHE") Is Nothing Then Exit Sub
            If dsRighe.Tables("SPRIGHE").Rows.Count = 0 Then Exit Sub
            If grvRighe.GetFocusedRowCellValue(sp_progr) Is Nothing Then Exit Sub
            If IsNothing(grvRighe.NTSGetCurrentDataRow()) Then Exit Sub
            ' A row has no registration when sp_datregpn is blank and sp_numregpn converts to 0.
            ' With bRelInf2015 the message always names Prima Nota. Otherwise it names Prima Nota
            ' when sp_ftfg is "N" and Fattura Figurativa for any other value.
            If CLN__STD.NTSCStr(grvRighe.NTSGetCurrentDataRow()("sp_datregpn")).Trim = "" And _
                CLN__STD.NTSCInt(grvRighe.NTSGetCurrentDataRow()("sp_numregpn")) = 0 Then
                If bRelInf2015 Then
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130244934898210917, "Attenzione!" & vbCrLf & _
                                                    "La riga corrente non possiede una registrazione di Prima Nota associata." & vbCrLf & _
                                                    "Apertura non possibile."))
                    Exit Sub
                Else
                    oApp.MsgBoxInfo(oApp.Tr(Me, 130783196706562501, "Attenzione!" & vbCrLf & _
                                                    "La riga corrente non possiede una registrazione di |" & IIf(CLN__STD.NTSCStr(grvRighe.NTSGetCurrentDataRow()("sp_ftfg")) = "N", "'Prima Nota'", "'Fattura Figurativa'").ToString & "| associata." & vbCrLf & _
                                                    "Apertura non possibile."))
                    Exit Sub
                End If
            Else
                ' sp_ftfg is read only when bRelInf2015 is false. If reading it throws, the error
                ' is swallowed and bIsFatturaFigurativa stays false, so the Prima Nota form is
                ' opened.
                If Not bRelInf2015 Then
                    Try
                        If CLN__STD.NTSCStr(grvRighe.NTSGetCurrentDataRow()("sp_ftfg")) = "S" Then
                            bIsFatturaFigurativa = True
                        End If
                    Catch ex As Exception
                    End Try
                End If

                ' Options are "APRI;" plus the date in the current culture's short format plus the
                ' number padded to six digits; number 42 becomes "000042".
                strOpzioni = "APRI;" & CLN__STD.NTSCDate(grvRighe.NTSGetCurrentDataRow()("sp_datregpn")).ToShortDateString & _
                                     ";" & CLN__STD.NTSCInt(grvRighe.NTSGetCurrentDataRow()("sp_numregpn")).ToString("000000")
                ' The same options string goes to the Prima Nota form or to the Fattura Figurativa
                ' form, depending on the flag set above.
                If Not bIsFatturaFigurativa Then
                    oMenu.RunChild("BSCGPRIN", "CLSCGPRIN", oApp.Tr(Me, 128784105251562000, "Gestione Prima Nota"), DittaCorrente, "", "BNCGPRIN", Nothing, strOpzioni, True, True)
                Else
                    oMenu.RunChild("BSCGFTFG", "CLSCGFTFG", oApp.Tr(Me, 130783256056760159, "Gestione Fattura Figurativa"), DittaCorrente, "", "BNCGFTFG", Nothing, strOpzioni, True, True)
                End If
            End If

        Catch ex As Exception
            GestError(ex, Me)
        End Try
    End Sub

    ' ---------------------------------------------------------------------------------------
    ' Generazione del file per Studio Entratel
    ' ---------------------------------------------------------------------------------------
    Public Overridable Sub tlbGeneraFile_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbGeneraFile.ItemClick
        Try
            ' The whole generation is delegated, and any exception from it is reported through
            ' GestError.
            GeneraFile(False)
        Catch ex As Exception
            GestError(ex, Me)
        End Try
    End Sub


    ' ---------------------------------------------------------------------------------------
    ' Ricalcola gli importi delle singole testate in base ai valori effettivamente contenuti
    ' nelle righe associate alla testata.
    ' ---------------------------------------------------------------------------------------
    Public Overridable Sub tlbConsRigheAZero_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbConsRigheAZero.ItemClick
        ' The toggle's Down state is read inside RicalcolaImportiTestateQuadro, so the
        ' recalculation uses the state it has just been switched to.
        Try
            'Richiamo funzione per il ricalcolo degli importi relativi alle singole testate
            'in funzione dei valori effettivamente contenuti all'interno delle righe associate.
            RicalcolaImportiTestateQuadro()

        Catch ex As Exception
            Call GestError(ex, Me)
        End Try
    End Sub
    ' ---------------------------------------------------------------------------------------
    ' Salva l'impostazione delle righe a zero (riletta in FRMEFSPES_ActivatedFirst) e ricalcola
    ' totali e contatori delle testate del quadro aperto dalle rispettive righe.
    ' ---------------------------------------------------------------------------------------
    Public Overridable Sub RicalcolaImportiTestateQuadro()
        Try
            ' Stores the toggle as "-1" or "0" under ConsRigheAZero. This happens before the
            ' Spesometro check, so the setting is saved even when no Spesometro is open.
            oMenu.SaveSettingBus("BSEFSPES", "RECENT", ".", "ConsRigheAZero", IIf(tlbConsRigheAZero.Down, "-1", "0").ToString, " ", "NS.", "SSS", "...")
            ' Copies the same setting into the entity before it recalculates any header.
            oCleSpes.bConsRigheAZero = tlbConsRigheAZero.Down
            ' Both conditions are always evaluated, because Or does not short-circuit. The loop
            ' runs only when a Spesometro is open and the SPTESTATE table is loaded.
            If Not pnSpes.Visible Or Not dsTestate.Tables.Contains("SPTESTATE") Then Exit Sub
            ' Each header row of the open quadro is handed to the entity, which recomputes that
            ' row's totals and counters in place.
            For Each dtrT As DataRow In dsTestate.Tables("SPTESTATE").Rows
                oCleSpes.AggiornaTotaliTestata(dtrT)
            Next
        Catch ex As Exception
            ' Uses the longer GestError call, which also passes the application's error info and
            ' log file.
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ' ---------------------------------------------------------------------------------------
    ' Apertura dell'elenco delle righe escluse selezionabili dall'utente
    ' ---------------------------------------------------------------------------------------
    Public Overridable Sub tlbRegistrazioniEscluse_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRegistrazioniEscluse.ItemClick
        ' Used only for an existing Spesometro, to read the year from its header data.
        Dim dt As New DataTable 'datatable temporanea
        Dim frm As FRMEFREES = Nothing
        Try
            'Apertura spesometro non abilitata: esco
            If Not pnSpes.Visible Then Exit Sub
            'Salvataggio del record
            If Not Salva(True) Then Exit Sub
            ' A new Spesometro takes its year and idelab from the new-record fields. An existing
            ' one reads its header data through the current lApspIdelab and takes spt_anno from
            ' the first returned row. If no row comes back, that read throws and GestError reports
            ' it.
            If oCleSpes.bNew Then
                'Modalità di Inserimento: 
                'carico l'anno associato al nuovo spesometro
                'carico l'idelab associato al nuovo spesometro
                oCleSpes.nReesAnno = oCleSpes.nNuspAnno
                oCleSpes.lApspIdelab = oCleSpes.lNuspIdelab
            Else
                'Carico i dati relativi all'idelab/anno associato allo spesometro corrente
                oCleSpes.RitornaDatiTestata(oCleSpes.lApspIdelab, dt)
                'Carico l'anno associato allo spesometro corrente
                oCleSpes.nReesAnno = CLN__STD.NTSCInt(dt.Rows(0)("spt_anno"))
                ' Released here as soon as the year has been read; the Finally block clears and
                ' disposes the same table again.
                dt.Clear()
                dt.Dispose()
            End If
            ' The form is reloaded after the save, before the existence check and the dialog.
            Apri(True)
            'Controllo che siano presenti registrazioni di Prima Nota escluse
            'per l'anno associato allo spesometro corrente
            If Not oCleSpes.CheckEsistenzaRegEscluse(oCleSpes.nReesAnno) Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130390947167708992, "Attenzione!" & vbCrLf & _
                                            "Non esistono registrazioni escluse relative all'elaborazione corrente."))
                Exit Sub
            End If
            ' The modal list receives the menu, a new CLE__CLDP and the current company.
            ' InitEntity then passes oCleSpes itself, so the dialog works with the same year and
            ' idelab set above.
            frm = CType(NTSNewFormModal("FRMEFREES"), FRMEFREES)
            Dim oCleClDp As New CLE__CLDP
            Call frm.Init(oMenu, oCleClDp, DittaCorrente, Nothing)
            Call frm.InitEntity(oCleSpes)
            frm.ShowDialog()

        Catch ex As Exception
            GestError(ex, Me)
        Finally
            dt.Clear()
            dt.Dispose()
            ' The modal form is disposed whether the dialog closed normally or an error occurred.
            If Not frm Is Nothing Then frm.Dispose()
            frm = Nothing
        End Try
    End Sub

    ' ---------------------------------------------------------------------------------------
    ' STAMPE BROGLIACCI (STAMPE IDNCR)
    ' ---------------------------------------------------------------------------------------
    ' STAMPA ANTEPRIMA
    Public Overridable Sub tlbStampaVideo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampaVideo.ItemClick
        Try
            ' Destination 0 sends the brogliaccio to preview.
            Call StampaBrogliaccio(0)
        Catch ex As Exception
            Call GestError(ex, Me)
        End Try
    End Sub
    ' STAMPA DIRETTA
    Public Overridable Sub tlbStampa_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbStampa.ItemClick
        Try
            ' Destination 1 sends the brogliaccio straight to the printer.
            Call StampaBrogliaccio(1)
        Catch ex As Exception
            Call GestError(ex, Me)
        End Try
    End Sub
    ' Brogliaccio dello spesometro aperto (salvato prima) o di quello scelto: 0 = anteprima, 1 = stampante
    Public Overridable Sub StampaBrogliaccio(ByVal nDestinazione As Integer)
        Dim frmEfSesp As FRMEFSESP = Nothing
        Dim dsStampa As DataSet = Nothing
        Try
            ' With a Spesometro open, that one is saved and printed. Otherwise the FRMEFSESP
            ' dialog picks one: if it was cancelled nothing is printed, and if not its lSespIdelab
            ' is copied into lIdelab. That copy stays on the entity after printing.
            If pnSpes.Visible Then
                If Not Salva(False) Then Exit Sub
            Else
                frmEfSesp = CType(NTSNewFormModal("FRMEFSESP"), FRMEFSESP)
                frmEfSesp.Init(oMenu, New CLE__CLDP, DittaCorrente, Nothing)
                frmEfSesp.InitEntity(oCleSpes)
                frmEfSesp.ShowDialog()
                If oCleSpes.bSespAnnullato Then Exit Sub
                oCleSpes.lIdelab = oCleSpes.lSespIdelab
            End If
            ' Fills dsStampa for the chosen idelab; when the entity returns False no report is
            ' produced.
            If Not oCleSpes.RitornaDatiStampa(oCleSpes.lIdelab, dsStampa) Then Exit Sub
            ' Passes the filled data set to the BSEFSPES report with the destination given by the
            ' caller.
            oMenu.ReportStampa(Me, "BSEFSPES", oApp.Tr(Me, 130390954403651245, "Brogliaccio spesometro"), dsStampa, nDestinazione)
        Catch ex As Exception
            Call GestError(ex, Me)
        Finally
            ' The selection dialog exists only when no Spesometro was open; it is disposed only if
            ' it was created.
            If Not (frmEfSesp Is Nothing) Then frmEfSesp.Dispose()
            frmEfSesp = Nothing
        End Try
    End Sub
    ' ---------------------------------------------------------------------------------------
    ' IMPOSTA STAMPANTE
    Public Overridable Sub tlbImpostaStampante_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbImpostaStampante.ItemClick
        ' Opens printer setup for this form's reports; unlike the other handlers it has no local
        ' error handling.
        oMenu.ReportImposta(Me)
    End Sub
    ' ---------------------------------------------------------------------------------------
    ' GUIDA
    Public Overridable Sub tlbGuida_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbGuida.ItemClick
        ' Sends an F1 keystroke and waits until it has been processed, so the form's usual F1 help
        ' handling opens the guide.
        SendKeys.SendWait("{F1}")
    End Sub

    ' ---------------------------------------------------------------------------------------
    ' ESCI
    Public Overridable Sub tlbEsci_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbEsci.ItemClick
        Try
            ' Closing goes through the form's normal close path; any exception raised there is
            ' reported through GestError.
            Me.Close()

        Catch ex As Exception
            GestError(ex, Me)
        End Try
    End Sub
    ' ---------------------------------------------------------------------------------------
    ' APERTURA DATI TIPO FA:Fatture di acquisto (FATTURE RICEVUTE)
    '----------------------------------------------------------------------------------------
    Public Overridable Sub opFA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opFA.CheckedChanged
        ' CheckedChanged also fires when the button is unchecked. The Checked guard ignores that
        ' event, and bOnLoading blocks changes made while the form loads. Header and row edits are
        ' saved before switching quadro, and a failed save stops the switch.
        Try
            'Modalità di connessione: esco  
            If Not pnSpes.Visible Or bOnLoading Or Not opFA.Checked Then Exit Sub
            'Salvataggio del record
            If Not SalvaRigaTestata() Then Exit Sub
            'Salvataggio del record
            If Not SalvaRigaRighe() Then Exit Sub
            ' The ten other option buttons are cleared by code. Clearing a button raises its
            ' CheckedChanged event, and the opXX handlers in this file return at once through
            ' their own Checked test.
            opSA.Checked = False
            opBL.Checked = False
            opFE.Checked = False
            opFR.Checked = False
            opNE.Checked = False
            opNR.Checked = False
            opDF.Checked = False
            opFN.Checked = False
            opSE.Checked = False
            opTU.Checked = False
            ' Loads the headers of quadro FA into the grids.
            ApriTestata("FA")
        Catch ex As Exception
            Call GestError(ex, Me)
        End Try

    End Sub
    ' ---------------------------------------------------------------------------------------
    ' APERTURA DATI TIPO SA:Acquisto senza fattura (Acquisti senza fattura)
    '----------------------------------------------------------------------------------------
    Public Overridable Sub opSA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opSA.CheckedChanged
        ' Same pattern as opFA_Click for quadro SA: ignore the unchecking event, save both grids,
        ' clear the others, open the quadro.
        Try
            'Modalità di connessione: esco  
            If Not pnSpes.Visible Or bOnLoading Or Not opSA.Checked Then Exit Sub
            'Salvataggio del record
            If Not SalvaRigaTestata() Then Exit Sub
            'Salvataggio del record
            If Not SalvaRigaRighe() Then Exit Sub


            ' Clears the other ten buttons so that only SA stays selected.
            opFA.Checked = False
            opBL.Checked = False
            opFE.Checked = False
            opFR.Checked = False
            opNE.Checked = False
            opNR.Checked = False
            opDF.Checked = False
            opFN.Checked = False
            opSE.Checked = False
            opTU.Checked = False
            ' Loads the headers of quadro SA.
            ApriTestata("SA")
        Catch ex As Exception
            Call GestError(ex, Me)
        End Try

    End Sub
    ' ---------------------------------------------------------------------------------------
    ' APERTURA DATI TIPO BL: Acquisti di beni ammortizzabili per impresa di autotrasporto
    '----------------------------------------------------------------------------------------
    Public Overridable Sub opBL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opBL.CheckedChanged
        ' Same guard and save sequence as the other option handlers, for quadro BL.
        Try
            'Modalità di connessione: esco  
            If Not pnSpes.Visible Or bOnLoading Or Not opBL.Checked Then Exit Sub
            'Salvataggio del record
            If Not SalvaRigaTestata() Then Exit Sub
            'Salvataggio del record
            If Not SalvaRigaRighe() Then Exit Sub

            ' Clears every option except opBL.
            opFA.Checked = False
            opSA.Checked = False
            opFE.Checked = False
            opFR.Checked = False
            opNE.Checked = False
            opNR.Checked = False
            opDF.Checked = False
            opFN.Checked = False
            opSE.Checked = False
            opTU.Checked = False
            ' Loads the headers of quadro BL.
            ApriTestata("BL")
        Catch ex As Exception
            Call GestError(ex, Me)
        End Try

    End Sub
    ' ---------------------------------------------------------------------------------------
    ' APERTURA DATI TIPO FE: Operazioni effettuate con particolari condizioni soggettive (FATTURE EMESSE)
    '----------------------------------------------------------------------------------------
    Public Overridable Sub opFE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opFE.CheckedChanged
        ' Quadro FE: the handler runs only when opFE becomes checked outside loading and both
        ' saves succeed.
        Try
            'Modalità di connessione: esco  
            If Not pnSpes.Visible Or bOnLoading Or Not opFE.Checked Then Exit Sub
            'Salvataggio del record
            If Not SalvaRigaTestata() Then Exit Sub
            'Salvataggio del record
            If Not SalvaRigaRighe() Then Exit Sub
            ' Clears every option except opFE.
            opFA.Checked = False
            opSA.Checked = False
            opBL.Checked = False
            opFR.Checked = False
            opNE.Checked = False
            opNR.Checked = False
            opDF.Checked = False
            opFN.Checked = False
            opSE.Checked = False
            opTU.Checked = False
            ' Loads the headers of quadro FE.
            ApriTestata("FE")
        Catch ex As Exception
            Call GestError(ex, Me)
        End Try

    End Sub
    ' ---------------------------------------------------------------------------------------
    ' APERTURA DATI TIPO FR: Operazioni non soggette all'imposta (FATTURE EMESSE RIEPILOGATIVE)
    '----------------------------------------------------------------------------------------
    Public Overridable Sub opFR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opFR.CheckedChanged
        ' Quadro FR follows the same checks and saves as the other option handlers.
        Try
            'Modalità di connessione: esco  
            If Not pnSpes.Visible Or bOnLoading Or Not opFR.Checked Then Exit Sub
            'Salvataggio del record
            If Not SalvaRigaTestata() Then Exit Sub
            'Salvataggio del record
            If Not SalvaRigaRighe() Then Exit Sub
            ' Clears every option except opFR.
            opFA.Checked = False
            opSA.Checked = False
            opBL.Checked = False
            opFE.Checked = False
            opNE.Checked = False
            opNR.Checked = False
            opDF.Checked = False
            opFN.Checked = False
            opSE.Checked = False
            opTU.Checked = False
            ' Loads the headers of quadro FR.
            ApriTestata("FR")
        Catch ex As Exception
            Call GestError(ex, Me)
        End Try

    End Sub
    ' ---------------------------------------------------------------------------------------
    ' APERTURA DATI TIPO NE: Operazioni con Paesi con fiscalità privilegiata, black-list (NOTE DI VARIAZIONE EMESSE)
    '----------------------------------------------------------------------------------------
    Public Overridable Sub opNE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opNE.CheckedChanged
        ' Quadro NE, with the same guard and saves; a failed save leaves the option buttons
        ' unchanged.
        Try
            'Modalità di connessione: esco  
            If Not pnSpes.Visible Or bOnLoading Or Not opNE.Checked Then Exit Sub
            'Salvataggio del record
            If Not SalvaRigaTestata() Then Exit Sub
            'Salvataggio del record
            If Not SalvaRigaRighe() Then Exit Sub
            ' Clears every option except opNE.
            opFA.Checked = False
            opSA.Checked = False
            opBL.Checked = False
            opFE.Checked = False
            opFR.Checked = False
            opNR.Checked = False
            opDF.Checked = False
            opFN.Checked = False
            opSE.Checked = False
            opTU.Checked = False
            ' Loads the headers of quadro NE.
            ApriTestata("NE")
        Catch ex As Exception
            Call GestError(ex, Me)
        End Try

    End Sub
    ' ---------------------------------------------------------------------------------------
    ' APERTURA DATI TIPO NR: Operazioni con Paesi con fiscalità privilegiata 
    ' riepilogative. (NOTE DI VARIAZIONE EMESSE RIEPILOGATIVE)
    '----------------------------------------------------------------------------------------
    Public Overridable Sub opNR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles opNR.CheckedChanged
        ' Quadro NR, the last option handled here, uses the same guard and save sequence.
        Try
            'Modalità di connessione: esco  
            If Not pnSpes.Visible Or bOnLoading Or Not opNR.Checked Then Exit Sub
            'Salvataggio del record
            If Not SalvaRigaTestata() Then Exit Sub
            'Salvataggio del record
            If Not SalvaRigaRighe() Then Exit Sub
            ' Clears every option except opNR.
            opFA.Checked = False
            opSA.Checked = False
            opBL.Checked = False
            opFE.Checked = False
            opFR.Checked = False
            opNE.Checked = False
            opDF.Checked = False
            opFN.Checked = False
            opSE.Checked = False
            opTU.Checked = False
            ' Loads the headers of quadro NR.
            ApriTestata("NR")
        Catch ex As Exception
            Call GestError(ex, Me)
        End Try
    End Sub
End Class

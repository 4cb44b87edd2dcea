Imports SytaVan.CLN__STD

Partial Public Class FRMEFSPES
    Inherits SytaVan.FRM__CHIL

    Public Overridable Sub tlbInsQuadro_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbInsQuadro.ItemClick

        Dim oFrmEfInQu As FRMEFINQU = Nothing
        Dim oCleClDp As CLE__CLDP = Nothing
        Dim oClePaTb As New CLE__PATB
        Dim dt As New DataTable
        Dim bQuadriInseribili As Boolean = True
        Dim dtMem As New DataTable
        Dim oGroupBy As CLEGROUPBY = Nothing

        Try
            'se Panel non Visibile, esce
            If pnSpes.Visible = False Then Return

            oGroupBy = New CLEGROUPBY
            ' Groups the shared SPTESTATE headers by spt_quadro, so dtMem holds one row per
            ' distinct section already present and its row count is the number of sections in use.
            ' If the grouping returns False, bQuadriInseribili stays True and the insert goes on.
            If oGroupBy.NTSGroupBy(oCleSpes.dsShared.Tables("SPTESTATE"), dtMem, "spt_quadro", "", "spt_quadro") Then

                Select Case oCleSpes.strFormato

                    ' With format "A", four distinct sections already give dtMem.Rows.Count = 4,
                    ' so a fifth is refused.
                    Case "A"
                        'province e comuni
                        If dtMem.Rows.Count >= 4 Then
                            bQuadriInseribili = False
                        End If

                    ' With format "B" the ceiling is eight sections, so a ninth is refused. Any
                    ' other format sets no limit here, and only the flag checked after the dialog
                    ' can stop the insert.
                    Case "B"
                        'filiali
                        If dtMem.Rows.Count >= 8 Then
                            bQuadriInseribili = False
                        End If

                End Select

            End If

            'zoom anagrafica
            If Not bQuadriInseribili Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130246570189724326, "Attenzione!" & ControlChars.NewLine & _
                      "Non è possibile inserire ulteriori quadri." & ControlChars.NewLine & _
                      "Operazione annullata."))
                Return
            End If

            'apro select quadri
            oFrmEfInQu = CType(NTSNewFormModal("FRMEFINQU"), FRMEFINQU)
            ' The flags checked after ShowDialog are read from oCleSpes, the object handed to the
            ' dialog by InitEntity.
            oCleClDp = New CLE__CLDP
            oFrmEfInQu.Init(oMenu, oCleClDp, DittaCorrente, Nothing)
            oFrmEfInQu.InitEntity(oCleSpes)        'passo oggetto per la gestione
            oFrmEfInQu.ShowDialog()

            'verifica se limite quadri
            If oCleSpes.bInquNoUlterioriQuadri Then

                'è arrivato al limite e non puo proseguire
                oApp.MsgBoxInfo(oApp.Tr(Me, 130250289694503936, "Attenzione!" & ControlChars.NewLine & _
                        "Non è possibile inserire ulteriori quadri." & ControlChars.NewLine & _
                        "Operazione annullata."))
                Return

            End If

            'se annullato esce
            If oCleSpes.bInquAnnullato Then Return

' Target of the GoTo below. The account lookup reopens until a non-"S" account is picked. An empty
' result or a failed ValCodiceDb ends the handler instead.
RiapriZoom:
            ' Cleared so that an empty result from ZoomStrIn can be detected and a value left by
            ' an earlier zoom is not taken as the chosen account.
            NTSZOOM.strIn = "" 'resetto valore per sicurezza
            oClePaTb.bVisGriglia = True
            oClePaTb.strTipo = "C"
            oClePaTb.bTipoProposto = True
            NTSZOOM.ZoomStrIn("ZOOMANAGRA", DittaCorrente, oClePaTb)

            'se stringa vuota esce
            If NTSZOOM.strIn.Trim = "" Then Return

            'se il conto non è valido esce
            If Not oMenu.ValCodiceDb(NTSZOOM.strIn, DittaCorrente, "ANAGRA", "N", "", dt, "", "", "") Then Return

            ' dt holds the row loaded by ValCodiceDb. An account with an_tipo "S" is rejected and
            ' the lookup reopens, so no section is added for it.
            If NTSCStr(dt.Rows(0)("an_tipo")) = "S" Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130246631700227174, "Attenzione!" & ControlChars.NewLine & _
                    "Il conto indicato non può far parte dei Sottoconti."))
                GoTo RiapriZoom
            End If

            ' richiamo aggiungiquadro
            oCleSpes.AggiungiQuadro(NTSCInt(NTSZOOM.strIn))

            'ricarica anche le testate
            Me.ApriDataSet()

            'ora si deve impostare la variabile checked della griglia a seconda del tipo di quadro selezionato
            Select Case oCleSpes.strInquQuadro
                ' Only these eleven codes have a radio button. Any other value leaves the current
                ' selection as it is.
                Case "FA"
                    opFA.Checked = True
                Case "SA"
                    opSA.Checked = True
                Case "BL"
                    opBL.Checked = True
                Case "FE"
                    opFE.Checked = True
                Case "FR"
                    opFR.Checked = True
                Case "NE"
                    opNE.Checked = True
                Case "NR"
                    opNR.Checked = True
                Case "DF"
                    opDF.Checked = True
                Case "FN"
                    opFN.Checked = True
                Case "SE"
                    opSE.Checked = True
                Case "TU"
                    opTU.Checked = True
            End Select

            'setto il booleano relativo al quadro inserito
            oCleSpes.dttTestata.Rows(0)("spt_quadro" & oCleSpes.strInquQuadro.ToLower()) = "S"
            ' The flag column name is built from the code, e.g. "FA" gives "spt_quadrofa".
            ' AcceptChanges leaves the row Unchanged, so the flag is not held as a pending edit of
            ' dttTestata. A code with no such column raises an exception that goes to GestError.
            oCleSpes.dttTestata.AcceptChanges()

            'mette il fuoco sulle righe
            grRighe.Focus()
            'posiziona griglia a sx
            grvRighe.LeftCoord = 0
            'posiziona su campo tipo movimento
            grvRighe.FocusedColumn = sp_tipmov

        Catch ex As Exception
            ' GestError logs and shows the error. Its result is not used, and the handler simply
            ' ends.
            Dim strRis As String
            strRis = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Finally also runs after the early Returns above, so the dialog is disposed on every
            ' path. dt is cleared and disposed as well.
            If Not oFrmEfInQu Is Nothing Then oFrmEfInQu.Dispose()
            oFrmEfInQu = Nothing
            dt.Clear()
            dt.Dispose()
        End Try

    End Sub

    Public Overridable Sub tlbDelQuadro_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbDelQuadro.ItemClick

        Dim intCont As Integer = 0, intContQuadri As Integer = 0
        Dim strRis As String = "", strQ As String = ""
        Dim r As DataRow, rt As DataRow

        Try
            'se Panel non Visibile, esce
            If pnSpes.Visible = False Then Return

            'controllo se + di 1 quadro inserito
            If fmFA.Top >= 0 Then intContQuadri += 1
            If fmSA.Top >= 0 Then intContQuadri += 1
            If fmBL.Top >= 0 Then intContQuadri += 1
            If fmFE.Top >= 0 Then intContQuadri += 1
            If fmFR.Top >= 0 Then intContQuadri += 1
            If fmNE.Top >= 0 Then intContQuadri += 1
            If fmNR.Top >= 0 Then intContQuadri += 1
            If fmDF.Top >= 0 Then intContQuadri += 1
            If fmFN.Top >= 0 Then intContQuadri += 1
            If fmSE.Top >= 0 Then intContQuadri += 1
            If fmTU.Top >= 0 Then intContQuadri += 1

            ' A section counts as present when its group box has Top >= 0. Only a count of exactly
            ' one blocks the delete.
            If intContQuadri = 1 Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130246624772431860, "Attenzione!" & ControlChars.NewLine & _
                        "Non è possibile eliminare l'unico quadro presente." & ControlChars.NewLine & _
                        "Operazione annullata."))
                Return
            End If

            'chiede conferma se elimino il tutto
            If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 130246594672207386, "Procedere con l'eliminazione del quadro selezionato?")) = Windows.Forms.DialogResult.No Then Return
            ' The second confirmation appears only when the section has header rows. An empty
            ' section needs just the first answer.
            If dsTestate.Tables("SPTESTATE").Rows.Count > 0 Then
                If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 130246595890652610, "Attenzione!" & ControlChars.NewLine & _
                    "Il quadro che si intende eliminare, contiene dei dati." & ControlChars.NewLine & _
                    "Confermare?")) = Windows.Forms.DialogResult.No Then Return

            End If

            'salvo quadro da Cancellare
            If dsTestate.Tables("SPTESTATE").Rows.Count > 0 Then strQ = NTSCStr(dsTestate.Tables("SPTESTATE").Rows(0)("spt_quadro"))

            'cancella Righe del Quadro
            If dsTestate.Tables("SPTESTATE").Rows.Count > 0 Then
                oCleSpes.RigheCancellaQuadro(NTSCStr(dsTestate.Tables("SPTESTATE").Rows(0)("spt_quadro")))
            End If

            'cancella fisicamente le righe
            intCont = dsRighe.Tables("SPRIGHE").Rows.Count - 1
            ' Rows are deleted from the last index down, so indexes still to be visited are not
            ' shifted when a row leaves the collection.
            Do While intCont >= 0
                r = dsRighe.Tables("SPRIGHE").Rows(intCont)
                r.Delete()
                r = Nothing
                intCont = intCont - 1
            Loop

            'accetta le cancellazioni fatte in datatable per chiudere i rapporti di Schema
            dsRighe.Tables("SPRIGHE").AcceptChanges()

            'cancella le testate
            intCont = dsTestate.Tables("SPTESTATE").Rows.Count - 1
            ' Each header is first removed in oCleSpes by section code and spt_idencf, then
            ' deleted from the grid table, again from the last index down.
            Do While intCont >= 0
                rt = dsTestate.Tables("SPTESTATE").Rows(intCont)
                oCleSpes.TestateCancella(NTSCStr(rt("spt_quadro")), NTSCStr(rt("spt_idencf")))
                rt.Delete()
                rt = Nothing
                intCont = intCont - 1
            Loop
            'accetta le cancellazioni fatte in datatable per chiudere i rapporti di Schema
            dsTestate.Tables("SPTESTATE").AcceptChanges()

            ' strQ is overwritten by the checked radio button. When none is checked, it keeps the
            ' code read from the first header row, or "" when there were no headers.
            If opFA.Checked Then strQ = "FA"
            If opSA.Checked Then strQ = "SA"
            If opBL.Checked Then strQ = "BL"
            If opFE.Checked Then strQ = "FE"
            If opFR.Checked Then strQ = "FR"
            If opNE.Checked Then strQ = "NE"
            If opNR.Checked Then strQ = "NR"
            If opDF.Checked Then strQ = "DF"
            If opFN.Checked Then strQ = "FN"
            If opSE.Checked Then strQ = "SE"
            If opTU.Checked Then strQ = "TU"

            'resetta il booleano del quadro eliminato
            oCleSpes.dttTestata.Rows(0)("spt_quadro" & strQ.ToLower()) = "N"
            ' Accepting at once keeps the "N" from being held as a pending change of dttTestata.
            oCleSpes.dttTestata.AcceptChanges()

            ApriDataSet()

            'se c'è ancora un quadro inserito setta il valore
            If Not (strQ = "") Then
                ' This sets the same flag to "N" again after ApriDataSet and accepts it, so the
                ' row stays Unchanged.
                oCleSpes.dttTestata.Rows(0)("spt_quadro" & strQ.ToLower()) = "N"
                oCleSpes.dttTestata.AcceptChanges()
            End If

        Catch ex As Exception
            strRis = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub tlbRecordNuovo_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRecordNuovo.ItemClick
        Try
            'se non è focussato nessuna griglia esce
            If grTestate.Focused = False And grRighe.Focused = False Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130240792972163624, "Attenzione!" & ControlChars.NewLine & _
                    "Posizionarsi su una griglia prima di procedere all'inserimento di una nuova riga."))
                Exit Sub
            End If

            If grTestate.Focused Then grvTestate.NTSNuovo("")
            If grRighe.Focused Then grvRighe.NTSNuovo("")

        Catch ex As Exception
            Dim strRis As String
            strRis = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbRecordSalva_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRecordSalva.ItemClick

        Try
            'se non è focussato nessuna griglia esce
            If grTestate.Focused = False And grRighe.Focused = False Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130239836430112224, "Attenzione!" & ControlChars.NewLine & _
                        "Posizionarsi su una griglia prima di procedere al salvataggio della riga."))
                Exit Sub
            End If

            'qui la gestione di salvataggio delle testate che essendo solo 10 per forza risulteranno caricate se non lo sono succede qualcosa di molto grave
            If grTestate.Focused Then
                'lancia esclusivamente il salvataggio della riga nell'oggetto e lascia che lui faccia tutto il resto
                If Not SalvaRigaTestata() Then Exit Sub
                ' After the header is saved, its columns are disabled and the detail panel and
                ' grid are shown and enabled, so detail rows can be entered for it.
                AbilitaDisabilitaColonneTestata(False)

                GctlSetVisEnab(pnFiller, True)
                GctlSetVisEnab(grRighe, True)

                'recupera le righe per testata
                ApriRighe(NTSCStr(grvTestate.NTSGetCurrentDataRow()("spt_quadro")), _
                          NTSCStr(grvTestate.NTSGetCurrentDataRow()("spt_idencf")))

                ' Focus moves to the detail grid only when exactly one detail row is loaded. If
                ' that focus move succeeds, grRighe.Focused is true for the block below, so
                ' SalvaRigaRighe also runs in the same click.
                If grvRighe.RowCount = 1 Then 'se carico una sola riga

                    'mette il fuoco sulle righe
                    grRighe.Focus()
                    'posiziona griglia a sx
                    grvRighe.LeftCoord = 0
                    'posiziona su campo tipo movimento
                    grvRighe.FocusedColumn = sp_tipmov
                End If
            End If

            'qui la gestione del salvataggio delle righe
            If grRighe.Focused Then

                'salva riga
                SalvaRigaRighe()

            End If


        Catch ex As Exception
            Dim strRis As String
            strRis = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub tlbRecordRipristina_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRecordRipristina.ItemClick
        Try
            'se non è focussato nessuna griglia esce
            If grTestate.Focused = False And grRighe.Focused = False Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130239868352539354, "Attenzione!" & ControlChars.NewLine & _
                       "Posizionarsi su una griglia prima di procedere al ripristino della riga."))
                Exit Sub
            End If

            ' The grid helpers bracket the restore. When the Before step returns False, nothing is
            ' restored and the After step is skipped.
            If grTestate.Focused Then

                'Riabilitiamo eventuali filtri precedenti a questo Nuovo Inserimento
                If Not grvTestate.NTSRipristinaRigaCorrenteBefore(dcTestate, True) Then Exit Sub

                ' The current position and filter of the binding source identify the row to
                ' restore.
                oCleSpes.TestateRipristina(dcTestate.Position, dcTestate.Filter)

                'Riabilitiamo eventuali filtri precedenti a questo Nuovo Inserimento
                grvTestate.NTSRipristinaRigaCorrenteAfter()

            End If

            If grRighe.Focused Then

                'Riabilitiamo eventuali filtri precedenti a questo Nuovo Inserimento
                If Not grvRighe.NTSRipristinaRigaCorrenteBefore(dcRighe, True) Then Exit Sub

                oCleSpes.RigheRipristina(dcRighe.Position, dcRighe.Filter)

                'Riabilitiamo eventuali filtri precedenti a questo Nuovo Inserimento
                grvRighe.NTSRipristinaRigaCorrenteAfter()

            End If

        Catch ex As Exception
            Dim strRis As String
            strRis = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbRecordCancella_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbRecordCancella.ItemClick
        Try
            'se non è focussato nessuna griglia esce
            If grTestate.Focused = False And grRighe.Focused = False Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130239792147453088, "Attenzione!" & ControlChars.NewLine & _
                      "Posizionarsi su una griglia prima di procedere alla cancellazione delle rigghe selezionate."))
                Exit Sub
            End If

            'la cancellazione in caso di spesometro è complessa perchè trattasi di 2 griglie che tiene insieme
            'quindi se cancella una testata deve cancellare anche le righe associate
            If grTestate.Focused Then CancellaRigheTestata()
            If grRighe.Focused Then CancellaRigheRighe()

        Catch ex As Exception
            Dim strRis As String
            strRis = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbSelAll_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbSelAll.ItemClick
        Try
            If grTestate.Focused = False And grRighe.Focused = False Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130241484010177570, "Attenzione!" & ControlChars.NewLine & _
                       "Posizionarsi su una griglia prima di procedere alla selezione di tutte le righe."))
                Exit Sub
            End If

            SelezionaDeselezionaRighe(True)

        Catch ex As Exception
            Dim strRis As String
            strRis = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbDesAll_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbDesAll.ItemClick
        Try
            If grTestate.Focused = False And grRighe.Focused = False Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130241627646065498, "Attenzione!" & ControlChars.NewLine & _
                       "Posizionarsi su una griglia prima di procedere alla deselezione di tutte le righe."))
                Exit Sub
            End If

            SelezionaDeselezionaRighe(False)

        Catch ex As Exception
            Dim strRis As String
            strRis = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    '**** Seleziona/deseleziona tutte le righe della griglia col fuoco; la selezione non conta come modifica della riga
    Public Overridable Sub SelezionaDeselezionaRighe(ByVal bSeleziona As Boolean)
        Dim dtt As DataTable = Nothing, strCampo As String = ""
        Try
            If grTestate.Focused Then dtt = dsTestate.Tables("SPTESTATE") : strCampo = "xxx_sel"
            If grRighe.Focused Then dtt = dsRighe.Tables("SPRIGHE") : strCampo = "xx_sel"
            If dtt Is Nothing Then Exit Sub
            For Each r As DataRow In dtt.Rows
                Dim bInvariata As Boolean = (r.RowState = DataRowState.Unchanged And Not r.HasVersion(DataRowVersion.Proposed))
                r(strCampo) = IIf(bSeleziona, "S", "N")
                If bInvariata Then r.AcceptChanges()
            Next
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbZoom_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbZoom.ItemClick

        Dim oClePaTb As New CLE__PATB

        Try

            ' The header grid is checked first, when it has the focus and its focused column is
            ' spt_conto.
            If grTestate.Focused AndAlso grvTestate.FocusedColumn.Name = "spt_conto" Then

                'prepara il tracciato per lo zoom
                SetFastZoom(NTSCStr(grvTestate.EditingValue), oClePaTb)
                ' Seeds the lookup with the value being edited, so it opens on the current
                ' account.
                NTSZOOM.strIn = NTSCStr(grvTestate.EditingValue)
                oClePaTb.bVisGriglia = True
                oClePaTb.strTipo = "C"
                oClePaTb.bTipoProposto = True

                NTSZOOM.ZoomStrIn("ZOOMANAGRA", DittaCorrente, oClePaTb)

                ' The cell is written only when the lookup returns a different value, so an
                ' unchanged result does not rewrite it.
                If Not NTSZOOM.strIn = NTSCStr(grvTestate.EditingValue) Then grvTestate.SetFocusedValue(NTSZOOM.strIn)

                Return

            End If

            If grvRighe.FocusedColumn.Name = "sp_conto" Then

                'prepara il tracciato per lo zoom
                SetFastZoom(NTSCStr(grvRighe.EditingValue), oClePaTb)
                NTSZOOM.strIn = NTSCStr(grvRighe.EditingValue)
                oClePaTb.bVisGriglia = True
                oClePaTb.strTipo = "C"
                oClePaTb.bTipoProposto = True

                NTSZOOM.ZoomStrIn("ZOOMANAGRA", DittaCorrente, oClePaTb)

                If Not NTSZOOM.strIn = NTSCStr(grvRighe.EditingValue) Then grvRighe.SetFocusedValue(NTSZOOM.strIn)

                Return

            End If

        Catch ex As Exception
            Dim strRis As String
            strRis = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    '**** Parametri dello zoom rapido: lo zoom parte dal valore in modifica nella cella
    Public Overridable Sub SetFastZoom(ByVal strValore As String, ByRef oClePaTb As CLE__PATB)
        Try
            NTSZOOM.strIn = strValore.Trim
            oClePaTb.bVisGriglia = True
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub tlbTrovaPICF_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles tlbTrovaPICF.ItemClick


        Dim oFrmEfPICF As FRMEFPICF = Nothing
        Dim i As Integer, oCleClDp As CLE__CLDP

        Try

            'se Panel non Visibile, esce
            If pnSpes.Visible = False Then Return

            'controlla datset
            If dsTestate.Tables("SPTESTATE") Is Nothing Then Return
            ' With no header rows there is nothing to search, so the dialog is not opened.
            If dsTestate.Tables("SPTESTATE").Rows.Count = 0 Then Return

            'apro la ricerca per partita iva / codice fiscale
            oFrmEfPICF = CType(NTSNewFormModal("FRMEFPICF"), FRMEFPICF)
            oCleClDp = New CLE__CLDP
            oFrmEfPICF.Init(oMenu, oCleClDp, DittaCorrente, Nothing)
            oFrmEfPICF.InitEntity(oCleSpes)        'passo oggetto per la gestione
            oFrmEfPICF.ShowDialog()

            'se annullato esce
            If oCleSpes.bPicfAnnullato Then Return

            ' Walks dcTestate.List, so only rows seen through the binding source's filter and sort
            ' are searched. An index i found here is a valid Position. The first match wins.
            For i = 0 To dcTestate.List.Count - 1

                ' nPiCfTipoRicerca picks the field: 0 spt_pariva, 1 spt_codfis, 2 spt_conto, 3
                ' xx_conto. Any other value moves nothing. The test is a case-insensitive
                ' substring match, so "ab" finds "XABY".
                Select Case oCleSpes.nPiCfTipoRicerca

                    ' The matched column gets focus only when it is visible. Otherwise only the
                    ' current row changes.
                    Case 0
                        'piva
                        If (CType(dcTestate.Item(i), DataRowView))("spt_pariva").ToString().IndexOf(oCleSpes.strPiCfOut, StringComparison.CurrentCultureIgnoreCase) > -1 Then

                            'setto su questo
                            dcTestate.Position = i

                            'setto a sx
                            grvTestate.LeftCoord = 0

                            'setto su colonna
                            If spt_pariva.Visible Then grvTestate.FocusedColumn = spt_pariva

                            'esce
                            Exit For

                        End If

                    Case 1
                        'Codice fiscale
                        If (CType(dcTestate.Item(i), DataRowView))("spt_codfis").ToString().IndexOf(oCleSpes.strPiCfOut, StringComparison.CurrentCultureIgnoreCase) > -1 Then

                            'setto su questo
                            dcTestate.Position = i

                            'setto a sx
                            grvTestate.LeftCoord = 0

                            'setto su colonna
                            If spt_codfis.Visible Then grvTestate.FocusedColumn = spt_codfis

                            'esce
                            Exit For

                        End If

                    Case 2
                        'Conto 
                        If (CType(dcTestate.Item(i), DataRowView))("spt_conto").ToString().IndexOf(oCleSpes.strPiCfOut, StringComparison.CurrentCultureIgnoreCase) > -1 Then

                            'setto su questo
                            dcTestate.Position = i

                            'setto a sx
                            grvTestate.LeftCoord = 0

                            'setto su colonna
                            If spt_conto.Visible Then grvTestate.FocusedColumn = spt_conto

                            'esce
                            Exit For

                        End If

                    Case 3
                        'Ragione sociale
                        If (CType(dcTestate.Item(i), DataRowView))("xx_conto").ToString().IndexOf(oCleSpes.strPiCfOut, StringComparison.CurrentCultureIgnoreCase) > -1 Then

                            'setto su questo
                            dcTestate.Position = i

                            'setto a sx
                            grvTestate.LeftCoord = 0

                            'setto su colonna
                            If xx_conto.Visible Then grvTestate.FocusedColumn = xx_conto

                            'esce
                            Exit For

                        End If


                End Select


            Next

        Catch ex As Exception
            Dim strRis As String
            strRis = GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            ' Runs after the cancel Return too, so the search dialog is always disposed.
            If Not oFrmEfPICF Is Nothing Then oFrmEfPICF.Dispose()
            oFrmEfPICF = Nothing
        End Try

    End Sub

End Class

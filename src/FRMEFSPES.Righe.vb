' Drives the header grid grvTestate and the detail grid grvRighe of the form, and writes the
' export file through the writer lw1. The detail grid's cell painting depends on the quadro held
' in oCleSpes.strQuadro. Deleting and saving work on the local tables dsTestate and dsRighe. The
' same changes are passed to oCleSpes, and the matching rows in oCleSpes.dsShared are kept in step
' so the two copies agree. File output is ApriFile, then one ScriviRigaInFile per prepared
' strRiga, then ChiudiFile, while AzzeraVariabiliFile returns the file name, flags and counters to
' their start values.
Imports System.Math
Imports System.Text
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraGrid.Views.Base

Partial Public Class FRMEFSPES
    Inherits FRM__CHIL

#Region " Eventi della Griglia RIGHE "
    ''' <summary>
    ''' Paints detail cells in two independent passes: amount columns for quadri FA and BL, then
    ''' codice fiscale or partita IVA columns for FE, FR, NE, NR and DF. A cell that no case paints
    ''' keeps the grid's default drawing, because Handled stays False.
    ''' </summary>
    Public Overridable Sub grvRighe_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles grvRighe.CustomDrawCell
        Try
            ' Rectangle is a structure, so r is a copy and narrowing its width leaves e.Bounds
            ' untouched.
            Dim r As Rectangle = e.Bounds
            With e

                If oCleSpes.strQuadro = "FA" _
                Or oCleSpes.strQuadro = "BL" Then
                    Select Case e.Column.FieldName
                        ' Listed columns get a LightSteelBlue fill and those in the next Case get
                        ' Crimson; any other column of FA or BL is left to the second pass, which
                        ' does nothing for these quadri.
                        Case "sp_imponibatt", "sp_impostaatt", "sp_ivanonespatt", "sp_impserv", "sp_imponibvaratt", "sp_impvaratt"
                            .Graphics.FillRectangle(Brushes.LightSteelBlue, r)
                            ' The fill covers the whole cell while the text is laid out in a
                            ' rectangle 2 pixels narrower.
                            r.Width -= 2
                            .Appearance.DrawString(.Cache, .DisplayText, r)
                            ' Handled = True stops the grid's own painting, which would otherwise
                            ' draw over the custom fill.
                            .Handled = True

                        Case "sp_imponibpass", "sp_impostapass", "sp_ivanonesppass", "sp_imponibvarpass", "sp_impvarpass"
                            .Graphics.FillRectangle(Brushes.Crimson, r)
                            r.Width -= 2
                            .Appearance.DrawString(.Cache, .DisplayText, r)
                            .Handled = True

                    End Select
                End If

                ' FA and BL match no Case here, so for them only the first pass has any effect.
                Select Case oCleSpes.strQuadro
                    Case "FE", "FR", "NE", "NR", "DF"
                        ' Exit Sub leaves the whole handler, so without bModuloANG these quadri
                        ' are always drawn by default.
                        If Not oCleSpes.bModuloANG Then Exit Sub

                        ' Is Nothing is False for DBNull.Value, so only a value the grid cannot
                        ' supply at all stops the painting here.
                        If grvRighe.GetRowCellValue(e.RowHandle, "sp_progr") Is Nothing Then Exit Sub

                        Select Case oCleSpes.strQuadro
                            Case "DF"
                                Select Case e.Column.FieldName
                                    Case "sp_codfis"
                                        ' For DF the colour comes from the flag already stored in
                                        ' sp_picfok rather than a new check: "S" gives green and
                                        ' "N" gives orange. Any other value skips the fill but
                                        ' still draws the text and marks the cell handled.
                                        Select Case CLN__STD.NTSCStr(grvRighe.GetRowCellValue(e.RowHandle, "sp_picfok"))
                                            Case "S"
                                                .Graphics.FillRectangle(Brushes.LightGreen, r)
                                            Case "N"
                                                .Graphics.FillRectangle(Brushes.DarkOrange, r)
                                        End Select
                                        r.Width -= 2
                                        .Appearance.DrawString(.Cache, .DisplayText, r)
                                        .Handled = True
                                End Select
                            ' FR and NR use the same stored flag sp_picfok, applied to sp_pariva
                            ' instead of sp_codfis.
                            Case "FR", "NR"
                                Select Case e.Column.FieldName
                                    Case "sp_pariva"
                                        Select Case CLN__STD.NTSCStr(grvRighe.GetRowCellValue(e.RowHandle, "sp_picfok"))
                                            Case "S"
                                                .Graphics.FillRectangle(Brushes.LightGreen, r)
                                            Case "N"
                                                .Graphics.FillRectangle(Brushes.DarkOrange, r)
                                        End Select
                                        r.Width -= 2
                                        .Appearance.DrawString(.Cache, .DisplayText, r)
                                        .Handled = True
                                End Select
                            ' Only FE and NE reach this branch, and here validity is recomputed by
                            ' oApp.CheckCfpi on every repaint of the cell.
                            Case Else
                                '-----------------------------------------------------------------------------
                                ' Controllo della partita iva secondo l'algoritmo di calcolo TRL 
                                '-----------------------------------------------------------------------------
                                Select Case e.Column.FieldName
                                    Case "sp_pariva"
                                        ' A blank sp_pariva skips the whole block, so the grid
                                        ' paints that cell itself with no colour.
                                        If CLN__STD.NTSCStr(grvRighe.GetRowCellValue(e.RowHandle, "sp_pariva")).Trim <> "" Then
                                            ' The first argument is 2 for sp_pariva and 3 for
                                            ' sp_codfis; only the Boolean result is used to choose
                                            ' the fill.
                                            Dim bValido As Boolean = oApp.CheckCfpi(2, CLN__STD.NTSCStr(grvRighe.GetRowCellValue(e.RowHandle, "sp_pariva")))
                                            If bValido = False Then .Graphics.FillRectangle(Brushes.DarkOrange, r)
                                            If bValido = True Then .Graphics.FillRectangle(Brushes.LightGreen, r)
                                            r.Width -= 2
                                            .Appearance.DrawString(.Cache, .DisplayText, r)
                                            .Handled = True
                                        End If
                                    Case "sp_codfis"
                                        ' Unlike sp_pariva, only the check and fill depend on a
                                        ' non-blank value here. The text drawing and Handled below
                                        ' always run, so a blank sp_codfis is drawn without any
                                        ' fill.
                                        If CLN__STD.NTSCStr(grvRighe.GetRowCellValue(e.RowHandle, "sp_codfis")).Trim <> "" Then
                                            Dim bValido As Boolean = oApp.CheckCfpi(3, CLN__STD.NTSCStr(grvRighe.GetRowCellValue(e.RowHandle, "sp_codfis")))
                                            If bValido = False Then .Graphics.FillRectangle(Brushes.DarkOrange, r)
                                            If bValido = True Then .Graphics.FillRectangle(Brushes.LightGreen, r)
                                        End If
                                        r.Width -= 2
                                        .Appearance.DrawString(.Cache, .DisplayText, r)
                                        .Handled = True
                                End Select

                        End Select
                End Select

            End With
        Catch ex As Exception
            ' Exceptions are logged through GestError and not rethrown, so a failure while
            ' painting does not propagate out of the grid's paint event; the returned string is
            ' not used.
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
#End Region

#Region " Gestione della GRIGLIA [TESTATE] "
    ''' <summary>
    ''' Deletes every header marked xxx_sel = 'S', both from dsTestate and through
    ''' oCleSpes.TestateCancella, after the user confirms.
    ''' </summary>
    Public Overridable Sub CancellaRigheTestata()
        Dim strQuadro As String = ""
        Dim strIdencf As String = ""
        Try
            ' When nothing is selected a message is shown and the method returns before asking for
            ' confirmation.
            If dsTestate.Tables("SPTESTATE").Select("xxx_sel = 'S'").Length = 0 Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130241643262471035, "Attenzione!" & vbCrLf & "Non esistono righe selezionate per il quadro corrente, cancellazione non possibile."))
                Exit Sub
            End If
            '-----------------------------------------------------------------------------------------------------------
            If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 130239657939929182, "Confermare la cancellazione delle righe selezionate e del relativo dettaglio?")) = DialogResult.No Then Exit Sub
            '-----------------------------------------------------------------------------------------------------------
            For n As Integer = dsTestate.Tables("SPTESTATE").Rows.Count - 1 To 0 Step -1
                ' The loop runs backwards because each delete removes the row at once. For
                ' example, with rows 0 to 3 and rows 1 and 3 selected, row 3 goes first and index
                ' 1 still points to the same row when it is reached.
                If CLN__STD.NTSCStr(dsTestate.Tables("SPTESTATE").Rows(n).Item("xxx_sel")) = "S" Then
                    With dsTestate.Tables("SPTESTATE").Rows(n)
                        ' The key values are read before Delete, since reading Item on a row in
                        ' the Deleted state throws.
                        strQuadro = CLN__STD.NTSCStr(.Item("spt_quadro"))
                        strIdencf = CLN__STD.NTSCStr(.Item("spt_idencf"))
                        dsTestate.Tables("SPTESTATE").Rows(n).Delete()
                        ' AcceptChanges right after Delete detaches the row, so Rows.Count drops
                        ' by one and no Deleted-state rows stay in the table.
                        dsTestate.Tables("SPTESTATE").AcceptChanges()
                        '-----------------------------------------------------------------------------------------------
                        oCleSpes.TestateCancella(strQuadro, strIdencf)
                        '-----------------------------------------------------------------------------------------------
                    End With
                End If
            Next

            ' strQuadro holds the quadro of the last row deleted. If dsShared has no
            ' header left for that quadro, the header columns are re-enabled and focus moves to
            ' spt_conto. Otherwise the detail is reloaded for the header that is now current.
            If Me.oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = " & CLN__STD.CStrSQL(strQuadro)).Length = 0 Then
                AbilitaDisabilitaColonneTestata(True)
                grvTestate.Focus()
                ' LeftCoord = 0 scrolls the grid back to its first column so the focused column
                ' spt_conto is in view.
                grvTestate.LeftCoord = 0
                grvTestate.FocusedColumn = Me.spt_conto
            Else
                ' After the deletions the focused header is whichever row the grid moved to, and
                ' its quadro and idencf select the detail to reload.
                ApriRighe(CLN__STD.NTSCStr(grvTestate.NTSGetCurrentDataRow("spt_quadro")), CLN__STD.NTSCStr(grvTestate.NTSGetCurrentDataRow("spt_idencf")))
            End If

        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Returns True when the row was saved, when its changes were discarded, or when
    ''' NTSSalvaRigaCorrente gives any result other than Yes, No or Cancel. It returns False on
    ''' Cancel or a failed check. After an exception the function ends without a Return, so it
    ''' yields the Boolean default, False.
    ''' </summary>
    Public Overridable Function SalvaRigaTestata() As Boolean
        Try
            '-------------------------------------------------------------------------------------
            ' Funzionamento salvataggio su MODIFICA.
            ' Prima di "permettere" l'aggiornamento su DB viene controllato il PIU' possibile il
            ' valore digitato dall'operatore. Tali controlli avvengono in:
            ' 1) GRID --> During Posting
            ' 2) FINESTRA --> Evento LOSTFOCUS
            ' Quando tali controlli "generano" un errore, il posting viene interrotto e quindi
            ' il dato non viene salvato ancora.
            ' Inoltre, viene effettuato un controllo finale anche per toglier eventuali formattazioni
            ' immesse dal "MASCHERATUR" del DevExpress.
            ' Lanciando il Postig da questo punto, che è vivamente sconsigliato, è possibile salvare
            ' l'informazione come è stata digitata dall'operatore.
            ' Inoltre, possiamo evidenziare che l'aggiornamento dovrebbe "scattare" quando cambia
            ' la riga nella griglia e non è proprio prevista la perdita del focus della stessa griglia.
            ' Quindi l'aggiornamento a "valle" del post "in attesa" dipende unicamente da altri
            ' controlli interni della classe.
            '-------------------------------------------------------------------------------------
            '--->
            Dim n As DialogResult

            Me.ValidaLastControl()

            ' The DialogResult from the grid picks the branch below: Yes saves, No discards and
            ' Cancel aborts.
            n = grvTestate.NTSSalvaRigaCorrente(Me.dcTestate, oCleSpes.TestateRecordIsChanged, False)
            '--->
            Select Case n

                Case DialogResult.Yes

                    ' A failed check returns before TestateSalva, so nothing is written and the
                    ' row keeps its pending edits.
                    If Me.GctlControllaOutNotEqual() = False Then Return False

                    If oCleSpes.TestateSalva(grvTestate.NTSGetCurrentDataRow()) = False Then Return False

                    ' AcceptChanges runs only after TestateSalva succeeded, so after a failed save
                    ' the row still reads as changed.
                    dsTestate.Tables("SPTESTATE").AcceptChanges()

                Case DialogResult.No

                    ' Discarding hands oCleSpes the binding source's current position and filter
                    ' so it can restore the current header.
                    oCleSpes.TestateRipristina(Me.dcTestate.Position, Me.dcTestate.Filter)

                Case DialogResult.Cancel

                    Return False

            End Select
            '--->
            Return True
            '--->
        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function
#End Region

#Region " Gestione della GRIGLIA [RIGHE] "
    ''' <summary>
    ''' Deletes every detail row marked xx_sel = 'S', then refreshes the current header's totals
    ''' through AggiornaImporti. The selection column is xx_sel here, not the header's xxx_sel.
    ''' </summary>
    Public Overridable Sub CancellaRigheRighe()
        Dim nProgr As Integer = 0
        Try
            If dsRighe.Tables("SPRIGHE").Select("xx_sel = 'S'").Length = 0 Then
                oApp.MsgBoxInfo(oApp.Tr(Me, 130241658219360324, "Attenzione!" & vbCrLf & "Non esistono righe di dettaglio selezionate, cancellazione non possibile."))
                Exit Sub
            End If
            '-----------------------------------------------------------------------------------------------------------
            If oApp.MsgBoxInfoYesNo_DefNo(oApp.Tr(Me, 130241658592167608, "Confermare la cancellazione delle righe di dettaglio selezionate?")) = DialogResult.No Then Exit Sub
            '-----------------------------------------------------------------------------------------------------------
            For n As Integer = dsRighe.Tables("SPRIGHE").Rows.Count - 1 To 0 Step -1
                ' As with headers, the backwards loop keeps the indices still to be visited valid
                ' while rows are deleted and accepted one by one.
                If CLN__STD.NTSCStr(dsRighe.Tables("SPRIGHE").Rows(n).Item("xx_sel")) = "S" Then
                    With dsRighe.Tables("SPRIGHE").Rows(n)
                        ' sp_progr is read before Delete and is the only key passed to
                        ' RigheCancella.
                        nProgr = CLN__STD.NTSCInt(.Item("sp_progr"))
                        dsRighe.Tables("SPRIGHE").Rows(n).Delete()
                        dsRighe.Tables("SPRIGHE").AcceptChanges()
                        '-----------------------------------------------------------------------------------------------
                        oCleSpes.RigheCancella(nProgr)
                        '-----------------------------------------------------------------------------------------------
                    End With
                End If
            Next
            '------------------
            dsRighe.Tables("SPRIGHE").AcceptChanges()
            '------------------
            AggiornaImporti()
            '------------------
        Catch ex As Exception
            ' Errors are logged and swallowed; when this happens AggiornaImporti is not reached.
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as SalvaRigaTestata for the detail grid. On a successful save, the saved row's
    ''' sp_tipopbl is copied to every other detail row of the same header, and when
    ''' oCleSpes.bAggiornaRiepilogativo is set, sp_riepilogativo is set to "S". Both copies are
    ''' updated: the local detail table and oCleSpes.dsShared.
    ''' </summary>
    Public Overridable Function SalvaRigaRighe() As Boolean
        Dim nCount As Integer = 0
        Dim strTipopbl As String = ""
        Try
            '--->
            Dim n As DialogResult

            Me.ValidaLastControl()

            n = grvRighe.NTSSalvaRigaCorrente(Me.dcRighe, oCleSpes.RigheRecordIsChanged, False)
            '--->
            Select Case n

                Case DialogResult.Yes

                    If Me.GctlControllaOutNotEqual() = False Then Return False

                    ' If no header is current but the grid has headers, the last one is focused so
                    ' that RigheSalva receives a header row; with an empty header grid the current
                    ' row stays Nothing.
                    If grvTestate.NTSGetCurrentDataRow() Is Nothing Then
                        If grvTestate.RowCount > 0 Then grvTestate.MoveLast()
                    End If
                    '----------------------------------------------------------------------------------------------
                    If oCleSpes.RigheSalva(grvTestate.NTSGetCurrentDataRow(), grvRighe.NTSGetCurrentDataRow()) = False Then Return False
                    '----------------------------------------------------------------------------------------------
                    strTipopbl = CLN__STD.NTSCStr(grvRighe.NTSGetCurrentDataRow("sp_tipopbl"))
                    ' Accepting before the loop commits the saved row, and the second
                    ' AcceptChanges below keeps the copied values from reading as pending edits.
                    dsRighe.Tables("SPRIGHE").AcceptChanges()
                    ' Every row of the local detail table gets the same sp_tipopbl. For example,
                    ' saving a row with sp_tipopbl "B" turns all rows to "B". sp_riepilogativo is
                    ' only ever set to "S" here, never cleared.
                    For nCount = 0 To dsRighe.Tables("SPRIGHE").Rows.Count - 1
                        dsRighe.Tables("SPRIGHE").Rows(nCount)("sp_tipopbl") = strTipopbl
                        If oCleSpes.bAggiornaRiepilogativo Then dsRighe.Tables("SPRIGHE").Rows(nCount)("sp_riepilogativo") = "S"
                    Next
                    dsRighe.Tables("SPRIGHE").AcceptChanges()
                    '---> Aggiorno il valore di quelle ancora nello Shared.
                    Dim dtrAppo As DataRow
                    ' In the shared table only rows whose sp_quadro and sp_idencf equal the
                    ' current header's spt_quadro and spt_idencf are changed.
                    For nCount = 0 To Me.oCleSpes.dsShared.Tables("SPRIGHE").Rows.Count - 1
                        dtrAppo = Me.oCleSpes.dsShared.Tables("SPRIGHE").Rows(nCount)
                        '-----> Coinvolge solo quelle del Quadro e della Testata selezionata.
                        If CLN__STD.NTSCStr(dtrAppo("sp_quadro")) = CLN__STD.NTSCStr(grvTestate.NTSGetCurrentDataRow()("spt_quadro")) And _
                           CLN__STD.NTSCStr(dtrAppo("sp_idencf")) = CLN__STD.NTSCStr(grvTestate.NTSGetCurrentDataRow()("spt_idencf")) Then
                            '-----> Aggiorno l'eventuale Record nello Shared.
                            dtrAppo("sp_tipopbl") = strTipopbl
                            If oCleSpes.bAggiornaRiepilogativo Then dtrAppo("sp_riepilogativo") = "S"
                        End If
                    Next
                    ' Accepting the shared table makes the copied values part of its current state
                    ' rather than pending changes.
                    Me.oCleSpes.dsShared.Tables("SPRIGHE").AcceptChanges()
                    '------------------
                    AggiornaImporti()
                    '------------------

                Case DialogResult.No

                    ' Discarding passes dcRighe's position and filter to oCleSpes.RigheRipristina
                    ' to restore the detail row.
                    oCleSpes.RigheRipristina(dcRighe.Position, dcRighe.Filter)

                Case DialogResult.Cancel

                    ' Cancel returns False without touching either table or the totals.
                    Return False

            End Select
            '--->
            Return True
            '--->
        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Function
    ''' <summary>
    ''' Totali e contatori della testata corrente seguono le sue righe, nello Shared e nella
    ''' griglia delle testate.
    ''' </summary>
    Public Overridable Sub AggiornaImporti()
        Try
            ' With no current header there is nothing to total, so nothing changes.
            If grvTestate.NTSGetCurrentDataRow() Is Nothing Then Exit Sub
            ' The current header row itself is handed to oCleSpes.AggiornaTotaliTestata, which
            ' recomputes the figures from its detail rows.
            oCleSpes.AggiornaTotaliTestata(grvTestate.NTSGetCurrentDataRow())
        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
#End Region

#Region " Gestione della Creazione del File "
    ''' <summary>
    ''' Opens the export file, overwriting any existing file, in the single-byte ANSI code page
    ''' 1252 on every system. If opening fails, the error is logged and lw1 keeps whatever it held before.
    ''' </summary>
    Public Overridable Sub ApriFile(ByVal strPath As String)
        Try
            lw1 = New IO.StreamWriter(strPath, False, Encoding.GetEncoding(1252))
        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Writes strRiga as one line of the export file, ended by CR LF on every system, and counts it
    ''' for the split of the files at the configured number of lines.
    ''' </summary>
    Public Overridable Sub ScriviRigaInFile()
        Try
            lw1.NewLine = vbCrLf
            lw1.WriteLine(strRiga)
            ' The counter advances only after WriteLine returned without an exception, so a failed
            ' write is not counted.
            nNumeroRighePerFile += 1
        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub
    ''' <summary>
    ''' Flushes buffered lines, then closes the writer, which releases the file handle even when the
    ''' flush fails. It must be called once after the last line is written.
    ''' </summary>
    Public Overridable Sub ChiudiFile()
        Try
            lw1.Flush()
        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            lw1.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Returns the file name, the two record flags, the line count, nQuadro and every per-quadro
    ''' and record counter to their start values, so that counts from one export do not carry into
    ''' the next.
    ''' </summary>
    Public Overridable Sub AzzeraVariabiliFile()
        Try
            strNomFile = ""
            bRecordA = False
            bRecordB = False
            nNumeroRighePerFile = 0
            nQuadro = 0
            '
            nCountFA = 0
            nCountSA = 0
            '
            nCountBL_A = 0
            nCountBL_B = 0
            nCountBL_C = 0
            '
            nCountFE_NoRiepilogativi = 0
            nCountFE_SiRiepilogativi = 0
            '
            nCountFR_NoRiepilogativi = 0
            nCountFR_SiRiepilogativi = 0
            '
            nCountNE = 0
            nCountNR = 0
            nCountDF = 0
            nCountFN = 0
            nCountSE = 0
            nCountTU = 0
            '
            nCountRecordC = 0
            nCountRecordD = 0
        Catch ex As Exception
            Dim strErr As String = CLN__STD.GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


#End Region


End Class

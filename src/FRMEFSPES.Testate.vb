' Runs the summary screen for one spesometro quadro at a time: option buttons pick the quadro, the
' upper grid lists its header rows and the lower grid lists the detail rows of the focused header.
' Picking a quadro first saves the pending header row and detail row, then ApriTestata loads the
' headers, stores the code in oCleSpes.strQuadro and calls ApriRighe for the first header.
' CampiQuadro and ColonneQuadro share one list of field names per quadro, so both grids show only
' the columns that quadro uses. The flags bAperturaTestata and bInRipristino are raised while a
' grid is rebound. The row-update events refuse to commit a row when a save routine returns False.
Imports System.Math
Imports SytaVan.CLN__STD
Imports SytaVan.CLN_SQL
Imports SytaVan.CLN__STD.CTRIMP
Imports SytaVan.CLNFE_Functions
Imports System.Windows.Forms

Partial Public Class FRMEFSPES
    Inherits FRM__CHIL

    '
#Region " Eventi controlli "

#Region " Tipi di spesometro "

#Region " Detraibili "


    ''' <summary>
    ''' Runs only for the option being checked, only while the panel is visible and only outside
    ''' loading. Unchecking the other options raises their CheckedChanged as well, and handlers
    ''' built like this one return at once on Checked = False, so only the newly checked quadro is
    ''' opened.
    ''' </summary>
    Public Overridable Sub opDF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles opDF.CheckedChanged
        Try
            If pnSpes.Visible = False Or bOnLoading = True Or opDF.Checked = False Then Exit Sub
            ' The header row is saved before the detail row. If either save returns False, the
            ' handler stops before it clears the other options or opens DF, so the grids stay on
            ' the current quadro.
            If SalvaRigaTestata() = False Then Exit Sub
            If SalvaRigaRighe() = False Then Exit Sub
            opFA.Checked = False
            opSA.Checked = False
            opBL.Checked = False
            opFE.Checked = False
            opFR.Checked = False
            opNR.Checked = False
            opNE.Checked = False
            opFN.Checked = False
            opSE.Checked = False
            opTU.Checked = False
            '
            ApriTestata("DF")
        Catch ex As Exception
            ' Errors go to GestError with the form and the application's error settings and do not
            ' propagate out of the event.
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    '
    Public Overridable Sub opFN_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles opFN.CheckedChanged
        Try
            ' Same guard, save and clear sequence as opDF_Click; the cleared list holds the ten
            ' options other than opFN.
            If pnSpes.Visible = False Or bOnLoading = True Or opFN.Checked = False Then Exit Sub
            If SalvaRigaTestata() = False Then Exit Sub
            If SalvaRigaRighe() = False Then Exit Sub
            opFA.Checked = False
            opSA.Checked = False
            opBL.Checked = False
            opFE.Checked = False
            opFR.Checked = False
            opNE.Checked = False
            opNR.Checked = False
            opDF.Checked = False
            opSE.Checked = False
            opTU.Checked = False

            '
            ApriTestata("FN")
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    '

#End Region

#Region " Non detraibili "

    ''' <summary>
    ''' Non-deductible group, handled with the same sequence as the deductible options, and it opens
    ''' SE.
    ''' </summary>
    Public Overridable Sub opSE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles opSE.CheckedChanged
        Try
            If pnSpes.Visible = False Or bOnLoading = True Or opSE.Checked = False Then Exit Sub
            If SalvaRigaTestata() = False Then Exit Sub
            If SalvaRigaRighe() = False Then Exit Sub
            opFA.Checked = False
            opSA.Checked = False
            opBL.Checked = False
            opFE.Checked = False
            opFR.Checked = False
            opNE.Checked = False
            opNR.Checked = False
            opDF.Checked = False
            opFN.Checked = False
            opTU.Checked = False


            ApriTestata("SE")
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
    Public Overridable Sub opTU_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles opTU.CheckedChanged
        Try
            ' Same sequence as the other handlers; it clears the ten options other than opTU
            ' before opening TU.
            If pnSpes.Visible = False Or bOnLoading = True Or opTU.Checked = False Then Exit Sub
            If SalvaRigaTestata() = False Then Exit Sub
            If SalvaRigaRighe() = False Then Exit Sub
            opFA.Checked = False
            opSA.Checked = False
            opBL.Checked = False
            opFE.Checked = False
            opFR.Checked = False
            opNE.Checked = False
            opNR.Checked = False
            opDF.Checked = False
            opFN.Checked = False
            opSE.Checked = False


            ApriTestata("TU")
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub
#End Region

#End Region

#Region " Testate "
    ''' <summary>Campi usati da ciascun quadro (dati del tracciato e colonne degli importi estratti): guidano le colonne mostrate nelle griglie.</summary>
    Protected Overridable Function CampiQuadro(ByVal strQuadro As String) As String
        ' Shared by BL, FN, SE and TU. Each list has a space at both ends and between names, so a
        ' lookup for " name " matches only a whole field name: " imponibatt " does not match
        ' inside " imponibvaratt ".
        Const strAnagrafici As String = " cognome nome datnasc comuest provest statestnasc ragsoc cittest statest indirest "
        Select Case strQuadro
            Case "FA" : Return " pariva codfis riepilogativo opattive oppassive nolleas imponibatt impostaatt ivanonespatt imponibvaratt impvaratt imponibpass impostapass ivanonesppass imponibvarpass impvarpass "
            Case "SA" : Return " codfis opattive imponibatt impostaatt nolleas "
            Case "BL" : Return strAnagrafici & "idiva tipopbl opattive oppassive imponibatt impostaatt ivanonespatt impserv imponibvaratt impvaratt imponibpass impostapass ivanonesppass imponibvarpass impvarpass "
            Case "FE" : Return " pariva codfis riepilogativo autfatt ivanonesp datdoc datreg alfdoc numdoc imponibatt impostaatt ivanonespatt nolleas "
            Case "FR" : Return " pariva riepilogativo autfatt revcharge ivanonesp datdoc datreg imponibpass impostapass ivanonesppass "
            Case "NE" : Return " pariva codfis ivanonesp datdoc datreg alfdoc numdoc imponibvaratt impvaratt "
            Case "NR" : Return " pariva ivanonesp datdoc datreg imponibvarpass impvarpass "
            Case "DF" : Return " codfis datreg imponibatt impostaatt ivanonespatt nolleas "
            Case "FN" : Return strAnagrafici & "datdoc datreg alfdoc numdoc imponibatt impostaatt ivanonespatt nolleas "
            Case "SE" : Return strAnagrafici & "idiva datdoc datreg alfdoc numdoc imponibpass impostapass ivanonesppass "
            Case "TU" : Return strAnagrafici & "datdoc datreg alfdoc numdoc imponibatt impostaatt ivanonespatt "
        End Select
        ' Any other code, including an empty one, gets an empty list, and ColonneQuadro then hides
        ' every column it manages.
        Return ""
    End Function

    ''' <summary>Mostra le colonne dei campi che il quadro usa; le altre colonne restano come sono.</summary>
    Protected Overridable Sub ColonneQuadro(ByVal grv As NTSGridView, ByVal strQuadro As String)
        ' strTutti gathers the names of every quadro. A column is handled only if its field
        ' appears in some quadro, so columns outside all the lists keep their visibility.
        Dim strTutti As String = ""
        For Each q As String In New String() {"FA", "SA", "BL", "FE", "FR", "NE", "NR", "DF", "FN", "SE", "TU"}
            strTutti &= CampiQuadro(q)
        Next
        For Each col As NTSGridColumn In grv.Columns
            ' The part of the field name after the first underscore is taken and padded:
            ' sp_imponibatt gives " imponibatt ". A name with no underscore is used whole, because
            ' IndexOf returns -1 and the substring starts at 0. The text "desstat" is rewritten as
            ' "statest", so that column follows the statest entry.
            Dim strCampo As String = " " & col.FieldName.Substring(col.FieldName.IndexOf("_"c) + 1).Replace("desstat", "statest") & " "
            ' A trailing "man" is dropped so a manual column follows its base field:
            ' sp_opattiveman gives " opattiveman ", then " opattive ", and it is shown whenever
            ' opattive is.
            If strCampo.EndsWith("man ") Then strCampo = strCampo.Substring(0, strCampo.Length - 4) & " "
            ' sp_ftfg is left as it is while bRelInf2015 is True. Every other column is visible
            ' exactly when the chosen quadro lists its field.
            If strTutti.Contains(strCampo) And Not (col Is sp_ftfg And bRelInf2015) Then col.Visible = CampiQuadro(strQuadro).Contains(strCampo)
        Next
    End Sub

    ''' <summary>Apre le testate del quadro nella griglia superiore e le righe della prima.</summary>
    Public Overridable Sub ApriTestata(ByVal strQuadro As String)
        Try
            ' bAperturaTestata stays True while the header grid is rebound and its columns are
            ' switched. It is cleared before the first header is focused and ApriRighe runs, and
            ' the Finally block clears it again if loading throws.
            bAperturaTestata = True
            ' The code is stored before loading because grvTestate_CustomDrawCell reads
            ' oCleSpes.strQuadro to choose its colours.
            oCleSpes.strQuadro = strQuadro
            dsTestate = oCleSpes.CaricaTestate(strQuadro)
            dcTestate.DataSource = dsTestate.Tables("SPTESTATE")
            dcTestate.Filter = ""
            grTestate.DataSource = dcTestate
            ColonneQuadro(grvTestate, strQuadro)
            lbTop.Text = "RIEPILOGO CLIENTI/FORNITORI - QUADRO " & strQuadro
            bAperturaTestata = False

            ' When there are headers, the first is focused, the identifying columns are locked and
            ' its rows are loaded by its spt_idencf. When there are none, the identifying columns
            ' are opened for entry and the lower grid is hidden, but ApriRighe is still called
            ' with an empty id so the lower grid is rebound for the new quadro.
            If dsTestate.Tables("SPTESTATE").Rows.Count > 0 Then
                grvTestate.NTSMoveFirstRowColunn()
                AbilitaDisabilitaColonneTestata(False)
                GctlSetVisEnab(pnFiller, True)
                GctlSetVisEnab(grRighe, True)
                ApriRighe(strQuadro, NTSCStr(dsTestate.Tables("SPTESTATE").Rows(0)("spt_idencf")))
            Else
                AbilitaDisabilitaColonneTestata(True)
                pnFiller.Visible = False
                grRighe.Visible = False
                ApriRighe(strQuadro, "")
            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            bAperturaTestata = False
        End Try
    End Sub

    ''' <summary>True: colonne identificative della testata modificabili (testata in inserimento); False: bloccate.</summary>
    Public Overridable Sub AbilitaDisabilitaColonneTestata(ByVal bAbilita As Boolean)
        Try
            ' These four columns identify a header. All three edit properties are set together, so
            ' each column is either fully editable or fully locked.
            For Each col As NTSGridColumn In New NTSGridColumn() {spt_tipoconto, spt_conto, spt_pariva, spt_codfis}
                col.OptionsColumn.AllowEdit = bAbilita
                col.OptionsColumn.ReadOnly = Not bAbilita
                col.Enabled = bAbilita
            Next
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub grvTestate_NTSFocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvTestate.NTSFocusedRowChanged
        Try
            ' The guards skip the event while the panel is hidden, before any headers are loaded,
            ' and when the focused row has no spt_quadro value.
            If pnSpes.Visible = False Then Exit Sub
            If dsTestate Is Nothing Then Exit Sub
            If dsTestate.Tables("SPTESTATE") Is Nothing Then Exit Sub
            If dsTestate.Tables("SPTESTATE").Rows.Count = 0 Then Exit Sub
            If grvTestate.GetFocusedRowCellValue(spt_quadro) Is Nothing Then Exit Sub
            ' No data row behind the focus means the grid is on its append row. Like an Added row
            ' it has not been saved yet, so its identifying columns are opened, the detail grid is
            ' hidden and the cursor moves to spt_conto at the far left.
            If IsNothing(grvTestate.NTSGetCurrentDataRow) = True Then
                ' siamo in accodamento
                AbilitaDisabilitaColonneTestata(True)
                pnFiller.Visible = False
                grRighe.Visible = False
                grvTestate.LeftCoord = 0
                grvTestate.FocusedColumn = spt_conto
            ElseIf grvTestate.NTSGetCurrentDataRow.RowState = DataRowState.Added Then
                ' siamo in inserimento
                AbilitaDisabilitaColonneTestata(True)
                pnFiller.Visible = False
                grRighe.Visible = False
                grvTestate.LeftCoord = 0
                grvTestate.FocusedColumn = spt_conto
            Else

                ' For a saved header, the identifiers are locked and the detail grid is reloaded
                ' from the row's own spt_quadro and spt_idencf.
                AbilitaDisabilitaColonneTestata(False)
                GctlSetVisEnab(pnFiller, True)
                GctlSetVisEnab(grRighe, True)

                ApriRighe(NTSCStr(grvTestate.NTSGetCurrentDataRow("spt_quadro")), NTSCStr(grvTestate.NTSGetCurrentDataRow("spt_idencf")))
            End If

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    Public Overridable Sub grvTestate_NTSBeforeRowUpdate(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvTestate.NTSBeforeRowUpdate
        Try
            ' Setting Allow to False stops the grid from committing the header row, so the user
            ' stays on it when SalvaRigaTestata reports failure.
            If SalvaRigaTestata() = False Then e.Allow = False
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub grvTestate_CustomDrawCell(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowCellCustomDrawEventArgs) Handles grvTestate.CustomDrawCell
        Dim rect As Rectangle
        Dim strPicfOk As String
        Try

            rect = e.Bounds
            ' Cells of rows with no spt_idencf value keep the grid's default drawing.
            If grvTestate.GetRowCellValue(e.RowHandle, "spt_idencf") Is Nothing Then Exit Sub
            Select Case e.Column.FieldName
                ' spt_picfok "S" fills the cell green and "N" fills it orange; any other value
                ' gets no fill, but the text is still drawn by hand. Each custom branch narrows
                ' the rectangle by 2 pixels before drawing the text and sets Handled, so the grid
                ' does not paint over it.
                Case "spt_idencf" '  se id fiscale valido colore verde, altrimenti arancione
                    strPicfOk = NTSCStr(grvTestate.GetRowCellValue(e.RowHandle, "spt_picfok"))
                    If strPicfOk = "S" Then
                        e.Graphics.FillRectangle(Brushes.LightGreen, rect)
                    ElseIf strPicfOk = "N" Then
                        e.Graphics.FillRectangle(Brushes.DarkOrange, rect)
                    End If
                    rect.Width -= 2
                    e.Appearance.DrawString(e.Cache, e.DisplayText, rect)
                    e.Handled = True
                Case "spt_pariva" ' se partita iva specificata verifica correttezza... se non specificata evento non causato ma colonna colorata
                    ' A filled partita IVA is coloured by the result of oApp.CheckCfpi. An empty
                    ' one is flagged only when the codice fiscale is empty too, and only for the
                    ' listed quadri; otherwise the cell keeps its default drawing.
                    If NTSCStr(grvTestate.GetRowCellValue(e.RowHandle, "spt_pariva")).Trim <> "" Then

                        Select Case oApp.CheckCfpi(2, NTSCStr(grvTestate.GetRowCellValue(e.RowHandle, "spt_pariva")))
                            Case False
                                e.Graphics.FillRectangle(Brushes.DarkOrange, rect)
                            Case True
                                e.Graphics.FillRectangle(Brushes.LightGreen, rect)
                        End Select

                        rect.Width -= 2
                        e.Appearance.DrawString(e.Cache, e.DisplayText, rect)
                        e.Handled = True
                    ElseIf NTSCStr(grvTestate.GetRowCellValue(e.RowHandle, "spt_codfis")).Trim = "" Then
                        ' se non c'e partita iva ne codice fiscale: non possono essere vuoti nei quadri FA FE FR NE NR
                        Select Case oCleSpes.strQuadro
                            Case "FA", "FE", "FR", "NE", "NR"
                                e.Graphics.FillRectangle(Brushes.DarkOrange, rect)
                                rect.Width -= 2
                                e.Appearance.DrawString(e.Cache, e.DisplayText, rect)
                                e.Handled = True
                        End Select
                    End If
                Case "spt_codfis"  ' se codice fiscale specificato verifica correttezza... se non specificato e quadro sa df evento non causato ma colonna colorata
                    ' The codice fiscale follows the same pattern with the other CheckCfpi mode. A
                    ' missing one is flagged only in SA and DF, the quadri whose CampiQuadro lists
                    ' carry codfis without pariva.
                    If NTSCStr(grvTestate.GetRowCellValue(e.RowHandle, "spt_codfis")).Trim <> "" Then
                        Select Case oApp.CheckCfpi(3, NTSCStr(grvTestate.GetRowCellValue(e.RowHandle, "spt_codfis")))
                            Case False
                                e.Graphics.FillRectangle(Brushes.DarkOrange, rect)
                            Case True
                                e.Graphics.FillRectangle(Brushes.LightGreen, rect)
                        End Select
                        rect.Width -= 2
                        e.Appearance.DrawString(e.Cache, e.DisplayText, rect)
                        e.Handled = True
                    Else
                        ' se non c'e codice fiscale
                        Select Case oCleSpes.strQuadro
                            Case "SA", "DF"
                                e.Graphics.FillRectangle(Brushes.DarkOrange, rect)
                                rect.Width -= 2
                                e.Appearance.DrawString(e.Cache, e.DisplayText, rect)
                                e.Handled = True
                        End Select
                    End If
            End Select
            '
            If oCleSpes.strQuadro = "FA" Or oCleSpes.strQuadro = "BL" Then
                Select Case e.Column.FieldName
                    Case "spt_imponibatt", "spt_impostaatt", "spt_ivanonespatt", "spt_impserv", "spt_imponibvaratt", "spt_impvaratt"   ' attive
                        e.Graphics.FillRectangle(Brushes.LightSteelBlue, rect)
                        rect.Width -= 2
                        e.Appearance.DrawString(e.Cache, e.DisplayText, rect)
                        e.Handled = True
                    Case "spt_imponibpass", "spt_impostapass", "spt_ivanonesppass", "spt_imponibvarpass", "spt_impvarpass"   ' passive 
                        e.Graphics.FillRectangle(Brushes.Crimson, rect)
                        rect.Width -= 2
                        e.Appearance.DrawString(e.Cache, e.DisplayText, rect)
                        e.Handled = True
                End Select

            End If
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

#End Region

#Region "Righe"
    ''' <summary>Apre nella griglia inferiore le righe della testata strIdencf del quadro.</summary>
    Public Overridable Sub ApriRighe(ByVal strQuadro As String, ByVal strIdencf As String)
        Try
            ' While bInRipristino is True, grvRighe_NTSFocusedRowChanged returns at once, so focus
            ' changes raised by the new data source leave the manual columns alone. The Finally
            ' block clears the flag even when loading fails.
            bInRipristino = True
            dsRighe = oCleSpes.CaricaRighe(strQuadro, strIdencf)
            dcRighe.DataSource = dsRighe.Tables("SPRIGHE")
            dcRighe.Filter = ""
            grRighe.DataSource = dcRighe
            ColonneQuadro(grvRighe, strQuadro)
            ' Because that handler was skipped during rebinding, the manual active and passive
            ' columns are disabled here after every load.
            sp_opattiveman.Enabled = False
            sp_oppassiveman.Enabled = False
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        Finally
            bInRipristino = False
        End Try
    End Sub

    Public Overridable Sub grvRighe_NTSFocusedRowChanged(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.FocusedRowChangedEventArgs) Handles grvRighe.NTSFocusedRowChanged
        Try
            If pnSpes.Visible = False Or bInRipristino = True Then Exit Sub
            ' The manual active and passive columns are turned off at every focus change, and
            ' GctlSetVisEnab turns them back on (False leaves their visibility as it is) for a new
            ' row and for rows marked as manual entries.
            sp_opattiveman.Enabled = False
            sp_oppassiveman.Enabled = False
            If dsRighe.Tables("SPRIGHE") Is Nothing Then Exit Sub
            If dsRighe.Tables("SPRIGHE").Rows.Count = 0 Then Exit Sub
            If grvRighe.GetFocusedRowCellValue(sp_quadro) Is Nothing Then Exit Sub
            ' For a saved row whose sp_insmanuale is anything other than "S", the manual columns
            ' stay disabled.
            If IsNothing(grvRighe.NTSGetCurrentDataRow) = True Then
                GctlSetVisEnab(sp_opattiveman, False)
                GctlSetVisEnab(sp_oppassiveman, False)
            ElseIf NTSCStr(grvRighe.NTSGetCurrentDataRow("sp_insmanuale")) = "S" Then
                GctlSetVisEnab(sp_opattiveman, False)
                GctlSetVisEnab(sp_oppassiveman, False)
            End If

        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try

    End Sub

    Public Overridable Sub grvRighe_NTSBeforeRowUpdate(ByVal sender As Object, ByVal e As DevExpress.XtraGrid.Views.Base.RowAllowEventArgs) Handles grvRighe.NTSBeforeRowUpdate
        Try
            ' Refusing the update keeps an unsaved detail row in the grid when SalvaRigaRighe
            ' reports failure.
            If SalvaRigaRighe() = False Then e.Allow = False
        Catch ex As Exception
            GestError(ex, Me, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub


#End Region

#End Region

End Class

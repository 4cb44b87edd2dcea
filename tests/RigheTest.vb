''' <summary>Work inside run 1 (migrated from TSCADEN: section FA, header 1001 with a sale of 5000, header 2001 with a purchase of 4000).</summary>
Public Class RigheTest
    ''' <summary>
    ''' Every test starts here. bRive is set before amb.Apri creates the form. The FRMEFAPSP action,
    ''' which types 1 into edIdelab and presses cmdOk, is stored in amb.Azioni before tlbApri is
    ''' clicked, so it is in place for that click.
    ''' </summary>
    Private Shared Function ApriRun1(ByVal amb As Ambiente) As FRMEFSPES
        amb.Menu.App.ActKey.bRive = "N"
        Dim frm As FRMEFSPES = amb.Apri()
        amb.Azioni("FRMEFAPSP") = Sub(f)
                                      CType(f, FRMEFAPSP).edIdelab.Text = "1"
                                      CType(f, FRMEFAPSP).cmdOk.PerformClick()
                                  End Sub
        frm.tlbApri.PerformClick()
        Return frm
    End Function

    ''' <summary>
    ''' The column is focused first because SetFocusedValue takes no column. The value goes to the
    ''' focused column of the current row, so callers must already have the right row current, such
    ''' as the new row after tlbRecordNuovo.
    ''' </summary>
    Private Shared Sub Cella(ByVal grv As NTSGridView, ByVal col As NTSGridColumn, ByVal v As Object)
        grv.FocusedColumn = col
        grv.SetFocusedValue(v)
    End Sub

    ''' <summary>F5 on the focused cell of a grid, choosing an account in the lookup window; the focus then goes back to the grid.</summary>
    Private Shared Sub Zoom(ByVal amb As Ambiente, ByVal gr As NTSGrid, ByVal strConto As String)
        amb.Azioni("FRMZOOM") = Sub(f)
                                    CType(f, FRMZOOM).Seleziona(strConto)
                                    CType(f, FRMZOOM).cmdOk.PerformClick()
                                End Sub
        ' The zoom works on whichever cell is focused, so callers set FocusedColumn first:
        ' spt_conto after a new header, sp_conto on a new row. The FRMZOOM action is stored before
        ' this click so it is in place when the click runs.
        amb.Form.tlbZoom.PerformClick()
        gr.Focus()
    End Sub

    ''' <summary>A key pressed on a grid, as the grid receives it from the keyboard.</summary>
    Private Shared Sub Tasto(ByVal gr As NTSGrid, ByVal k As Keys)
        ' ProcessDataGridViewKey is a non-public instance method of DataGridView. It is found by
        ' reflection and invoked on gr, so the grid handles the key through its own navigation and
        ' commit logic. This relies on NTSGrid deriving from DataGridView; if GetMethod returned
        ' Nothing, the Invoke call would throw a NullReferenceException.
        GetType(DataGridView).GetMethod("ProcessDataGridViewKey", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(gr, {New KeyEventArgs(k)})
    End Sub

    Private Shared Function Valore(ByVal amb As Ambiente, ByVal strSql As String) As Decimal
        ' Scalars are turned into Decimal, so counts compare as 1D or 0D and amounts as 7000D,
        ' whatever numeric type the database returns.
        Return NTSCDec(amb.Db.ExecuteScalar(strSql))
    End Function

    Private Shared Function Testata(ByVal frm As FRMEFSPES, ByVal strIdencf As String) As DataRow
        ' Looks in the shared dataset rather than the form's dsTestate, so callers can assert on
        ' both copies. The id is concatenated between quotes into the filter. Indexing (0) throws
        ' IndexOutOfRangeException when no header matches, so a missing header fails the test.
        Return frm.oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_idencf = '" & strIdencf & "'")(0)
    End Function

    <Test>
    Public Sub RigaDocumentoAggiuntaSalvataECancellataMuoveITotaliDellaTestata()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = ApriRun1(amb)
            ' Row 0 of the form's header table is header 1001 (idencf 00000010215). The reference
            ' is taken before any change so its totals can be read after each step.
            Dim dtrGriglia As DataRow = frm.dsTestate.Tables("SPTESTATE").Rows(0)
            ' Focusing grRighe makes tlbRecordNuovo add a row; the same button with grTestate
            ' focused adds a header.
            frm.grRighe.Focus()
            frm.tlbRecordNuovo.PerformClick()
            ' On a new row both operation columns are open for editing.
            Assert.That(frm.sp_opattiveman.Enabled And frm.sp_oppassiveman.Enabled, [Is].True)
            Cella(frm.grvRighe, frm.sp_tipmov, "V")
            Cella(frm.grvRighe, frm.sp_imponibatt, 1000D)
            frm.tlbRecordSalva.PerformClick()
            Dim dtrRiga As DataRow = frm.grvRighe.NTSGetCurrentDataRow()
            ' The new row gets progr 3, one past the two rows run 1 already holds. It is flagged
            ' as manual and takes account 1001 and its description from the focused header.
            Assert.That({dtrRiga("sp_progr"), dtrRiga("sp_insmanuale"), dtrRiga("sp_conto"), dtrRiga("xx_descr1")}, [Is].EqualTo({3, "S", 1001, "BETA DISTRIBUZIONE SPA"}))
            ' The 5000 of the migrated sale plus the 1000 just entered gives 6000, and active
            ' operations go from 1 to 2, both in the grid row and in the shared header.
            Assert.That({dtrGriglia("spt_imponibatt"), dtrGriglia("xx_opattive"), Testata(frm, "00000010215")("spt_imponibatt")}, [Is].EqualTo({6000D, 2, 6000D}))
            Assert.That(frm.oCleSpes.TestateRecordIsChanged Or frm.oCleSpes.RigheRecordIsChanged, [Is].False)

            ' Deletion acts on rows marked through xx_sel, and the queued Yes is the answer to the
            ' confirmation question.
            Cella(frm.grvRighe, frm.xx_sel, "S")
            CLE__APP.RisposteTest.Enqueue(DialogResult.Yes)
            frm.tlbRecordCancella.PerformClick()
            ' Removing the row takes the totals back to 5000 and 1, and only the two migrated rows
            ' are left in SPRIGHE.
            Assert.That({dtrGriglia("spt_imponibatt"), dtrGriglia("xx_opattive"), Testata(frm, "00000010215")("spt_imponibatt")}, [Is].EqualTo({5000D, 1, 5000D}))
            Assert.That(frm.oCleSpes.dsShared.Tables("SPRIGHE").Rows.Count, [Is].EqualTo(2))
        End Using
    End Sub

    <Test>
    Public Sub TestataCancellataConLeSueRigheDopoSelezioneEDeselezioneDiTutte()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = ApriRun1(amb)
            Dim dtt As DataTable = frm.dsTestate.Tables("SPTESTATE")
            frm.grTestate.Focus()
            ' Select all marks both headers 'S' without flagging the header record as changed;
            ' deselect all turns both back to 'N'.
            frm.tlbSelAll.PerformClick()
            Assert.That(dtt.Select("xxx_sel = 'S'").Length = 2 And Not frm.oCleSpes.TestateRecordIsChanged, [Is].True)
            frm.tlbDesAll.PerformClick()
            Assert.That(dtt.Select("xxx_sel = 'N'").Length, [Is].EqualTo(2))

            ' Only the first header is marked, then the focus moves to the last one. The delete
            ' still removes 00000010215 and its rows, so tlbRecordCancella acts on the xxx_sel
            ' mark and not on the focused row.
            Cella(frm.grvTestate, frm.xxx_sel, "S")
            frm.grvTestate.MoveLast()
            CLE__APP.RisposteTest.Enqueue(DialogResult.Yes)
            frm.tlbRecordCancella.PerformClick()
            Assert.That(frm.oCleSpes.dsShared.Tables("SPRIGHE").Select("sp_idencf = '00000010215'"), [Is].Empty)
            ' The deletion reaches the database only with tlbSalva; afterwards only 00000020214
            ' remains in both tables.
            frm.tlbSalva.PerformClick()
            Assert.That(amb.Db.OpenRecordset("SELECT spt_idencf FROM sptestate").Rows(0)(0), [Is].EqualTo("00000020214"))
            Assert.That(amb.Db.OpenRecordset("SELECT sp_idencf FROM sprighe").Rows.Cast(Of DataRow).Select(Function(r) r(0)), [Is].EqualTo({"00000020214"}))
        End Using
    End Sub

    <Test>
    Public Sub RipristinaRigaRiportaIValoriSalvati()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = ApriRun1(amb)
            frm.grRighe.Focus()
            ' 7000 is saved on the row, then 9000 is typed over it without saving. Ripristina
            ' restores the saved 7000 and clears the pending flag, and the header total stays 7000
            ' instead of following the unsaved 9000.
            Cella(frm.grvRighe, frm.sp_imponibatt, 7000D)
            frm.tlbRecordSalva.PerformClick()
            Cella(frm.grvRighe, frm.sp_imponibatt, 9000D)
            frm.tlbRecordRipristina.PerformClick()
            Assert.That(frm.grvRighe.NTSGetCurrentDataRow()("sp_imponibatt"), [Is].EqualTo(7000D))
            Assert.That(frm.oCleSpes.RigheRecordIsChanged, [Is].False)
            Assert.That(frm.dsTestate.Tables("SPTESTATE").Rows(0)("spt_imponibatt"), [Is].EqualTo(7000D))
        End Using
    End Sub

    <Test>
    Public Sub NuovaTestataEDocumentoConLoZoomDelContoRestanoDopoSalvaEApri()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = ApriRun1(amb)
            frm.grTestate.Focus()
            frm.tlbRecordNuovo.PerformClick()
            ' A new header puts the focus on spt_conto, which stays editable only until the header
            ' is saved. After saving, spt_conto is locked and the row grid appears.
            Assert.That(frm.grvTestate.FocusedColumn Is frm.spt_conto And frm.spt_conto.Enabled, [Is].True)
            Zoom(amb, frm.grTestate, "1003")
            frm.tlbRecordSalva.PerformClick()
            Assert.That(frm.grRighe.Visible And Not frm.spt_conto.Enabled, [Is].True)
            frm.grvTestate.FocusedColumn = frm.spt_conto

            frm.grRighe.Focus()
            frm.tlbRecordNuovo.PerformClick()
            ' The zoom fills the focused cell, so sp_conto must be focused before it.
            frm.grvRighe.FocusedColumn = frm.sp_conto
            Zoom(amb, frm.grRighe, "1001")
            Cella(frm.grvRighe, frm.sp_imponibatt, 300D)
            frm.tlbRecordSalva.PerformClick()
            ' tlbRecordSalva commits the row in memory and tlbSalva writes header and row to the
            ' database. tlbApri then reloads them, so the asserts read stored data.
            frm.tlbSalva.PerformClick()

            frm.tlbApri.PerformClick()
            ' The header of this account has id C1003, and its fields come from the account chosen
            ' in the zoom. The total is 300, the amount of its only row.
            Dim t As DataRow = Testata(frm, "C1003")
            Assert.That({t("spt_conto"), t("spt_tipoconto"), t("spt_ragsoc"), t("spt_idiva"), t("spt_statest"), t("xx_desstat"), t("spt_picfok"), t("spt_imponibatt")},
                        [Is].EqualTo({1003, "C", "DUPONT SARL", "FR12345678901", "28", "FRANCIA", "N", 300D}))
            ' The row keeps the account 1001 chosen for it, the manual flag and section FA, which
            ' was active when it was added.
            Dim r As DataRow = frm.oCleSpes.dsShared.Tables("SPRIGHE").Select("sp_idencf = 'C1003'")(0)
            Assert.That({r("sp_conto"), r("sp_insmanuale"), r("sp_quadro")}, [Is].EqualTo({1001, "S", "FA"}))
        End Using
    End Sub

    <Test>
    Public Sub UnaSecondaTestataPerLaStessaControparteERifiutata()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = ApriRun1(amb)
            frm.grTestate.Focus()
            frm.tlbRecordNuovo.PerformClick()
            Cella(frm.grvTestate, frm.spt_conto, 1001)
            frm.tlbRecordSalva.PerformClick()
            ' Account 1001 already has a header in section FA, so the save is refused with a
            ' message, and the shared table still has only the two migrated headers.
            Assert.That(CLE__APP.MessaggiTest.Last, Does.Contain("gia' presente nel quadro FA"))
            ' The grid still shows one row more than dcTestate holds. spt_conto stays editable and
            ' the row grid stays hidden, so the rejected header can still be corrected.
            Assert.That(frm.grTestate.Rows.Count, [Is].EqualTo(frm.dcTestate.Count + 1))
            Assert.That(frm.spt_conto.Enabled And Not frm.grRighe.Visible, [Is].True)
            Assert.That(frm.oCleSpes.dsShared.Tables("SPTESTATE").Rows.Count, [Is].EqualTo(2))
            ' Changing the same unsaved header to account 1003 lets the save go through.
            Cella(frm.grvTestate, frm.spt_conto, 1003)
            frm.tlbRecordSalva.PerformClick()
            Assert.That(Testata(frm, "C1003")("spt_ragsoc"), [Is].EqualTo("DUPONT SARL"))
        End Using
    End Sub

    ''' <summary>Inserisci quadro on run 1, choosing section SA and account 1002.</summary>
    Private Shared Function InserisciQuadroSA(ByVal amb As Ambiente) As FRMEFSPES
        ' ModuliExt is set before ApriRun1 so the form opens with it. Both actions are stored
        ' before tlbInsQuadro: one chooses section SA in FRMEFINQU, the other account 1002 in the
        ' zoom.
        amb.Menu.ModuliExt = EnumModuliExt.SP
        Dim frm As FRMEFSPES = ApriRun1(amb)
        amb.Azioni("FRMEFINQU") = Sub(f)
                                      CType(f, FRMEFINQU).cbQuadro.SelectedValue = "SA"
                                      CType(f, FRMEFINQU).cmdOk.PerformClick()
                                  End Sub
        amb.Azioni("FRMZOOM") = Sub(f)
                                    CType(f, FRMZOOM).Seleziona("1002")
                                    CType(f, FRMZOOM).cmdOk.PerformClick()
                                End Sub
        frm.tlbInsQuadro.PerformClick()
        Return frm
    End Function

    <Test>
    Public Sub InserisciQuadroConIlContoSceltoEdEliminaQuadro()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = InserisciQuadroSA(amb)
            ' After insertion the SA option is checked, its frame is shown at a non-negative Top
            ' and FA is unchecked. The first header row is now the SA header for 1002, and the
            ' run's header record sets spt_quadrosa to S.
            Assert.That(frm.opSA.Checked And frm.fmSA.Visible And frm.fmSA.Top >= 0 And Not frm.opFA.Checked, [Is].True)
            Dim t As DataRow = frm.dsTestate.Tables("SPTESTATE").Rows(0)
            Assert.That({t("spt_quadro"), t("spt_conto"), t("spt_idencf"), t("spt_cognome"), t("spt_picfok")}, [Is].EqualTo({"SA", 1002, "RSSMRA80A01H501U", "ROSSI", "S"}))
            Assert.That(frm.oCleSpes.dttTestata.Rows(0)("spt_quadrosa"), [Is].EqualTo("S"))

            ' Two answers are queued for the confirmations of tlbDelQuadro. Afterwards the SA
            ' frame is hidden above the top edge, FA is checked again, no SA header is left and
            ' the flag goes back to N.
            CLE__APP.RisposteTest.Enqueue(DialogResult.Yes)
            CLE__APP.RisposteTest.Enqueue(DialogResult.Yes)
            frm.tlbDelQuadro.PerformClick()
            Assert.That(frm.fmSA.Visible Or frm.fmSA.Top >= 0 Or Not frm.opFA.Checked, [Is].False)
            Assert.That(frm.oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = 'SA'"), [Is].Empty)
            Assert.That(frm.oCleSpes.dttTestata.Rows(0)("spt_quadrosa"), [Is].EqualTo("N"))
        End Using
    End Sub

    <Test>
    Public Sub IlQuadroInseritoESalvatoHaLaTestataESenzaValoriNessunaRiga()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = InserisciQuadroSA(amb)
            ' F2 reaches the row grid with no values typed, so the save writes the SA header but
            ' no SA row.
            Tasto(frm.grRighe, Keys.F2)
            frm.tlbSalva.PerformClick()
            Assert.That({Valore(amb, "SELECT COUNT(*) FROM sptestate WHERE spt_quadro = 'SA'"), Valore(amb, "SELECT COUNT(*) FROM sprighe WHERE sp_quadro = 'SA'")}, [Is].EqualTo({1D, 0D}))
        End Using
    End Sub

    <Test>
    Public Sub LaRigaPerAccodareSceltaDallaPrimaRigaHaIlFuocoENonLUltimaRiga()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = ApriRun1(amb)
            frm.grRighe.Focus()
            frm.tlbRecordNuovo.PerformClick()
            Cella(frm.grvRighe, frm.sp_tipmov, "V")
            frm.tlbRecordSalva.PerformClick()
            ' The current cell goes first to row 0, then to the new-row placeholder. With two data
            ' rows for header 1001 the grid has 3 rows, and the placeholder, at index 2, must take
            ' the focus with no data row behind it.
            frm.grRighe.CurrentCell = frm.grRighe.Rows(0).Cells("sp_tipmov")
            frm.grRighe.CurrentCell = frm.grRighe.Rows(frm.grRighe.NewRowIndex).Cells("sp_tipmov")
            Assert.That({frm.grRighe.Rows.Count, frm.grRighe.CurrentCell.RowIndex}, [Is].EqualTo({3, 2}))
            Assert.That(frm.grvRighe.NTSGetCurrentDataRow, [Is].Null)
        End Using
    End Sub

    <Test>
    Public Sub UnaRigaModificataELasciataColTastoGiuRestaDopoSalva()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = ApriRun1(amb)
            frm.grRighe.Focus()
            frm.grvRighe.FocusedColumn = frm.sp_imponibatt
            ' The value is typed into the editing control and left with the Down key instead of
            ' being set through Cella. The grid's own key handling must therefore push 7000 into
            ' the row and into the header total before saving.
            frm.grRighe.BeginEdit(True)
            frm.grRighe.EditingControl.Text = "7000"
            Tasto(frm.grRighe, Keys.Down)
            Assert.That(frm.dsTestate.Tables("SPTESTATE").Rows(0)("spt_imponibatt"), [Is].EqualTo(7000D))
            frm.tlbSalva.PerformClick()
            ' After saving, row 1 and header 1001 both hold 7000 and there are still two rows, so
            ' the Down key did not append an empty row.
            Assert.That({Valore(amb, "SELECT sp_imponibatt FROM sprighe WHERE sp_progr = 1"), Valore(amb, "SELECT spt_imponibatt FROM sptestate WHERE spt_conto = 1001"), Valore(amb, "SELECT COUNT(*) FROM sprighe")}, [Is].EqualTo({7000D, 7000D, 2D}))
        End Using
    End Sub

    <Test>
    Public Sub LaRigaPerAccodareLasciataVuotaNonSiSalva()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = ApriRun1(amb)
            frm.grRighe.Focus()
            ' Deleting the only row of header 1001 leaves the focus on the placeholder, with no
            ' data row behind it.
            Cella(frm.grvRighe, frm.xx_sel, "S")
            CLE__APP.RisposteTest.Enqueue(DialogResult.Yes)
            frm.tlbRecordCancella.PerformClick()
            Assert.That(frm.grvRighe.NTSGetCurrentDataRow, [Is].Null)
            frm.grTestate.Focus()
            ' Moving down through the headers leaves the empty placeholder. After saving, one row
            ' (header 2001's) and both headers remain, so a header with no rows is kept and the
            ' blank row is not stored.
            Tasto(frm.grTestate, Keys.Down)
            Tasto(frm.grTestate, Keys.Down)
            frm.tlbSalva.PerformClick()
            Assert.That({Valore(amb, "SELECT COUNT(*) FROM sprighe"), Valore(amb, "SELECT COUNT(*) FROM sptestate")}, [Is].EqualTo({1D, 2D}))
        End Using
    End Sub

    <Test>
    Public Sub LaRicercaTrovaLaTestataDalCodiceFiscale()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = ApriRun1(amb)
            '**** the controls of the window that the user sees first
            amb.Azioni("FRMEFPICF") = Sub(f)
                                          ' Controls are found by name with searchAllChildren set
                                          ' to True, and indexing (0) throws if a name is missing.
                                          ' opCF is checked and only part of a code is entered.
                                          CType(f.Controls.Find("opCF", True)(0), NTSRadioButton).Checked = True
                                          f.Controls.Find("edText", True)(0).Text = "0020214"
                                          CType(f.Controls.Find("cmdOk", True)(0), NTSButton).PerformClick()
                                      End Sub
            frm.tlbTrovaPICF.PerformClick()
            ' Position 1 is the second header, 00000020214, whose code contains 0020214;
            ' nPiCfTipoRicerca reads 1 after this search.
            Assert.That({frm.dcTestate.Position, frm.oCleSpes.nPiCfTipoRicerca}, [Is].EqualTo({1, 1}))
        End Using
    End Sub

    <Test>
    Public Sub LaRicercaTrovaLaTestataDaUnaParteDellaPartitaIva()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = ApriRun1(amb)
            amb.Azioni("FRMEFPICF") = Sub(f)
                                          ' The option is left untouched and only part of the VAT
                                          ' number is entered.
                                          CType(f, FRMEFPICF).edText.Text = "20214"
                                          CType(f, FRMEFPICF).cmdOk.PerformClick()
                                      End Sub
            frm.tlbTrovaPICF.PerformClick()
            ' The found header becomes current, the focus goes to spt_pariva and dsRighe is
            ' refilled with the rows of 00000020214.
            Assert.That(frm.dcTestate.Position, [Is].EqualTo(1))
            Assert.That(frm.grvTestate.FocusedColumn, [Is].SameAs(frm.spt_pariva))
            Assert.That(frm.dsRighe.Tables("SPRIGHE").Rows(0)("sp_idencf"), [Is].EqualTo("00000020214"))
        End Using
    End Sub

    <Test>
    Public Sub LeRigheAZeroContanoNeiTotaliOperazioniSoloColPulsanteAbbassato()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = ApriRun1(amb)
            Dim dtrGriglia As DataRow = frm.dsTestate.Tables("SPTESTATE").Rows(0)
            frm.grRighe.Focus()
            frm.tlbRecordNuovo.PerformClick()
            ' A sale row with no amount is saved. While tlbConsRigheAZero is up the row is not
            ' counted, so xx_opattive stays 1.
            Cella(frm.grvRighe, frm.sp_tipmov, "V")
            frm.tlbRecordSalva.PerformClick()
            Assert.That(dtrGriglia("xx_opattive"), [Is].EqualTo(1))
            ' Pressing the button counts the zero row, giving 2 in the grid and in the shared
            ' header.
            frm.tlbConsRigheAZero.PerformClick()
            Assert.That({dtrGriglia("xx_opattive"), Testata(frm, "00000010215")("spt_opattive")}, [Is].EqualTo({2, 2}))

            ' After closing and reopening, the button is still down and bConsRigheAZero is still
            ' True, so the choice outlives the form.
            amb.Chiudi()
            frm = amb.Apri()
            Assert.That(frm.tlbConsRigheAZero.Down And frm.oCleSpes.bConsRigheAZero, [Is].True)
        End Using
    End Sub
End Class

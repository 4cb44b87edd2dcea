''' <summary>Nuovo: the dialog FRMEFNUSP and the extraction of the demo movements of 2012.</summary>
Public Class EstrazioneTest
    ''' <summary>The headers (SPTESTATE) or rows (SPRIGHE) of a section, one line each: the counterparty and the values that are not blank, zero or flags N.</summary>
    Private Shared Function Sezione(ByVal frm As FRMEFSPES, ByVal strTabella As String, ByVal strQuadro As String) As String()
        ' Header rows use the "spt_" prefix and row records use "sp_". Any table name other than
        ' "SPTESTATE" falls to "sp_".
        Dim p As String = If(strTabella = "SPTESTATE", "spt_", "sp_")
        Dim colonne As String() = {"tipmov", "tipdoc", "numregpn", "ivanonesp", "revcharge", "autfatt", "nolleas", "tipopbl", "imponibatt", "impostaatt", "ivanonespatt", "impserv",
                                   "imponibvaratt", "impvaratt", "imponibpass", "impostapass", "ivanonesppass", "imponibvarpass", "impvarpass", "opattive", "oppassive", "picfok"}
        Dim dt As DataTable = frm.oCleSpes.dsShared.Tables(strTabella)
        ' The quadro code is pasted into the filter literal. Rows are sorted by counterparty, then
        ' by sp_progr for row records or spt_conto for headers, so the expected arrays are written
        ' in that order. Each line is the counterparty followed by the kept pairs, each with a
        ' leading space.
        Return dt.Select(p & "quadro = '" & strQuadro & "'", p & "idencf, " & If(p = "sp_", "sp_progr", "spt_conto")).Select(
            Function(r) NTSCStr(r(p & "idencf")) & String.Concat(colonne.Where(Function(c) dt.Columns.Contains(p & c)).Select(
                Function(c)
                    Dim v As Object = r(p & c)
                    ' Decimal and Double values go through "0.##" with the invariant culture, so
                    ' 1550.00 gives "1550" and 1000.40 gives "1000.4". Every other value is taken
                    ' as trimmed text.
                    Dim s As String = If(TypeOf v Is Decimal OrElse TypeOf v Is Double, CDec(v).ToString("0.##", Globalization.CultureInfo.InvariantCulture), NTSCStr(v).Trim)
                    ' Empty strings, "0" and "N" are dropped, except under tipdoc, where "N" must
                    ' stay visible so that lines such as "tipdoc=N numregpn=2" can be told apart.
                    ' A decimal that rounds to zero also prints as "0" and is dropped.
                    Return If(s = "" OrElse s = "0" OrElse (s = "N" AndAlso c <> "tipdoc"), "", " " & c & "=" & s)
                End Function))).ToArray
    End Function

    Private Shared Function Quadri(ByVal frm As FRMEFSPES) As String
        ' Returns the distinct quadro codes of the header table, sorted with the default string
        ' comparer and joined by single spaces, for example "BL FA SA TU".
        Return String.Join(" ", frm.oCleSpes.dsShared.Tables("SPTESTATE").Rows.Cast(Of DataRow).Select(Function(t) NTSCStr(t("spt_quadro"))).Distinct.OrderBy(Function(q) q))
    End Function

    <Test>
    Public Sub NuovoFormatoAConTurismo()
        ' Each test builds its own Ambiente inside Using, so inserts made in one test never reach
        ' another.
        Using amb As New Ambiente
            '**** altri due acquisti dal fornitore non residente 2004: servizi a un codice non imponibile e merce
            amb.Db.Execute("INSERT INTO moviva (codditt, mi_datreg, mi_numreg, mi_riga, mi_tregiva, mi_imponib, mi_imposta, mi_datdoc, mi_numdoc, mi_codiva, mi_contocf, mi_flcee, mi_causale) VALUES " &
                           "('DEMO', '2012-11-05', 19, 1, 'A', 400, 0, '2012-11-05', 121, 41, 2004, 'S', 3), ('DEMO', '2012-11-06', 20, 1, 'A', 500, 105, '2012-11-06', 122, 21, 2004, 'M', 3)")
            ' The lambda ticks the options on the FRMEFNUSP dialog. The True and the DialogResult
            ' values that follow are passed through to Nuovo unchanged.
            Dim frm As FRMEFSPES = amb.Nuovo(Sub(n)
                                                   n.ckSpesometro.Checked = True
                                                   n.ckTurismo.Checked = True
                                               End Sub, True, DialogResult.Yes, DialogResult.No)
            Dim oCleSpes As CLEEFSPES = frm.oCleSpes
            ' Format "A" is reported even though no format option was ticked in the lambda.
            Assert.That(oCleSpes.strNuspFormato, [Is].EqualTo("A"))
            ' The four codes come back in alphabetical order from Quadri, whatever order the
            ' extraction produced them in.
            Assert.That(Quadri(frm), [Is].EqualTo("BL FA SA TU"))
            Assert.That(Sezione(frm, "SPTESTATE", "FA"), [Is].EqualTo({
                "00000010215 imponibatt=1550 impostaatt=270 imponibvaratt=200 impvaratt=42 opattive=3 picfok=S",
                "00000020214 imponibpass=3000 impostapass=630 imponibvarpass=100 impvarpass=21 oppassive=3 picfok=S",
                "12345678901 imponibatt=300 impostaatt=63 opattive=1"}))
            ' two VAT lines of registration 1 in one row, truncated; out-of-scope (16), pro-rata (17) and 2013 movements left out
            Assert.That(Sezione(frm, "SPRIGHE", "FA"), [Is].EqualTo({
                "00000010215 tipmov=V tipdoc=F numregpn=1 imponibatt=1500 impostaatt=260 picfok=S",
                "00000010215 tipmov=V tipdoc=N numregpn=2 imponibvaratt=200 impvaratt=42 picfok=S",
                "00000010215 tipmov=V tipdoc=D numregpn=18 imponibatt=50 impostaatt=10 picfok=S",
                "00000020214 tipmov=A tipdoc=F numregpn=8 nolleas=A imponibpass=2000 impostapass=420 picfok=S",
                "00000020214 tipmov=A tipdoc=N numregpn=9 imponibvarpass=100 impvarpass=21 picfok=S",
                "00000020214 tipmov=A tipdoc=F numregpn=10 revcharge=S imponibpass=1000 impostapass=210 picfok=S",
                "12345678901 tipmov=V tipdoc=F numregpn=3 imponibatt=300 impostaatt=63"}))
            ' The person identified by a fiscal code has a single header with one active
            ' operation.
            Assert.That(Sezione(frm, "SPTESTATE", "SA"), [Is].EqualTo({"RSSMRA80A01H501U imponibatt=1200 impostaatt=252 opattive=1 picfok=S"}))
            ' black-list (2003) and San Marino purchases (2002) stay out; the sale to San Marino (1006) is in
            Assert.That(Sezione(frm, "SPTESTATE", "BL"), [Is].EqualTo({"C1003 tipopbl=B ivanonespatt=4000 opattive=1", "C1006 tipopbl=B ivanonespatt=800 opattive=1",
                                                                     "C2004 tipopbl=C imponibpass=3500 impostapass=735 ivanonesppass=400 oppassive=3"}))
            ' the purchases of services from a non-resident on the passive side, as any other purchase
            Assert.That(Sezione(frm, "SPRIGHE", "BL").Skip(2), [Is].EqualTo({"C2004 tipmov=A tipdoc=F numregpn=15 revcharge=S autfatt=S tipopbl=C imponibpass=3000 impostapass=630",
                "C2004 tipmov=A tipdoc=F numregpn=19 ivanonesp=S tipopbl=C ivanonesppass=400", "C2004 tipmov=A tipdoc=F numregpn=20 tipopbl=B imponibpass=500 impostapass=105"}))
            ' The counterparty now listed under TU is the one that FN holds once tourism is off,
            ' in NuovoFormatoBArrotondatoDalloStorico.
            Assert.That(Sezione(frm, "SPTESTATE", "TU"), [Is].EqualTo({"SMTJHN75C12Z404X imponibatt=2500 impostaatt=525 opattive=1 picfok=S"}))
            Dim t As DataRow = oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = 'TU'")(0)
            ' Surname and name are split, the company name is empty, and xx_conto is surname and
            ' name joined by a space.
            Assert.That({t("spt_cognome"), t("spt_nome"), t("spt_ragsoc"), t("spt_statest"), t("xx_desstat"), t("xx_conto")}, [Is].EqualTo({"SMITH", "JOHN", "", "69", "USA", "SMITH JOHN"}))
            ' the run is on the second sheet, not saved, with the header row the form adds after the extraction
            Assert.That(frm.pnSpes.Visible And oCleSpes.bNew, [Is].True)
            ' Only the single header of the run is present in dttTestata.
            Assert.That(oCleSpes.dttTestata.Rows.Count, [Is].EqualTo(1))
            ' spt_quadrofa is "S" because FA was extracted, while FE, absent from this run, stays
            ' "N".
            Assert.That({oCleSpes.dttTestata.Rows(0)("spt_quadrofa"), oCleSpes.dttTestata.Rows(0)("spt_quadrofe")}, [Is].EqualTo({"S", "N"}))
            ' Nothing is written to spelab by the extraction alone; the run is only saved later.
            Assert.That(NTSCInt(amb.Db.ExecuteScalar("SELECT COUNT(*) FROM spelab")), [Is].EqualTo(0))
            ' the wrong VAT number is logged and the user is asked whether to open the log
            Assert.That(CLE__APP.MessaggiTest, Has.Some.Contains("dati incongruenti"))
            Assert.That(IO.File.ReadAllText(oCleSpes.strNomeFileLOG), Does.Contain("partita iva '12345678901' errata"))
            ' The log is written to the test's own folder, amb.Cartella.
            Assert.That(IO.Path.GetDirectoryName(oCleSpes.strNomeFileLOG), [Is].EqualTo(amb.Cartella))
        End Using
    End Sub

    <Test>
    Public Sub NuovoFormatoBArrotondatoDalloStorico()
        Using amb As New Ambiente
            amb.Menu.ModuliExt = EnumModuliExt.ANG
            ' Compared with NuovoFormatoAConTurismo, this run picks format B, leaves tourism
            ' unticked, and clears both the San Marino sales option and ckArrotondamentiDifetto.
            ' One more DialogResult is passed to Nuovo.
            Dim frm As FRMEFSPES = amb.Nuovo(Sub(n)
                                                   n.ckSpesometro.Checked = True
                                                   n.opFormatoB.Checked = True
                                                   n.ckVenditeRSM.Checked = False
                                                   n.ckArrotondamentiDifetto.Checked = False
                                               End Sub, True, DialogResult.Yes, DialogResult.Yes, DialogResult.No)
            Assert.That(frm.oCleSpes.bAggiornaDaANASTO, [Is].True)
            ' Format B spreads the same movements over more sections: credit notes go to NE and NR
            ' instead of staying in the invoice sections.
            Assert.That(Quadri(frm), [Is].EqualTo("DF FE FN FR NE NR SE"))
            ' With ckArrotondamentiDifetto cleared, registration 1 gives 1501 instead of 1500 and
            ' registration 18 gives 11 instead of 10, so the header becomes 1501 + 50 = 1551 and
            ' 260 + 11 = 271. opattive drops to 2 because the credit note has moved to NE.
            Assert.That(Sezione(frm, "SPTESTATE", "FE"), [Is].EqualTo({"00000010215 imponibatt=1551 impostaatt=271 opattive=2 picfok=S", "12345678901 imponibatt=300 impostaatt=63 opattive=1"}))
            Assert.That(Sezione(frm, "SPRIGHE", "FE")(0), [Is].EqualTo("00000010215 tipmov=V tipdoc=F numregpn=1 imponibatt=1501 impostaatt=260 picfok=S"))
            Assert.That(Sezione(frm, "SPRIGHE", "FE")(1), [Is].EqualTo("00000010215 tipmov=V tipdoc=D numregpn=18 imponibatt=50 impostaatt=11 picfok=S"))
            Assert.That(Sezione(frm, "SPTESTATE", "NE"), [Is].EqualTo({"00000010215 imponibvaratt=200 impvaratt=42 opattive=1 picfok=S"}))
            ' 3000 = 2000 (registration 8) + 1000 (registration 10). The credit note of
            ' registration 9 is counted in NR instead, so oppassive is 2.
            Assert.That(Sezione(frm, "SPTESTATE", "FR"), [Is].EqualTo({"00000020214 imponibpass=3000 impostapass=630 oppassive=2 picfok=S"}))
            ' Index 1 is the second row after sorting by counterparty and sp_progr.
            Assert.That(Sezione(frm, "SPRIGHE", "FR")(1), [Is].EqualTo("00000020214 tipmov=A tipdoc=F numregpn=10 revcharge=S imponibpass=1000 impostapass=210 picfok=S"))
            Assert.That(Sezione(frm, "SPTESTATE", "NR"), [Is].EqualTo({"00000020214 imponibvarpass=100 impvarpass=21 oppassive=1 picfok=S"}))
            Assert.That(Sezione(frm, "SPRIGHE", "DF"), [Is].EqualTo({"RSSMRA80A01H501U tipmov=C tipdoc=C numregpn=4 imponibatt=1200 impostaatt=252 picfok=S"}))
            ' the registry of 2012 from the history
            Assert.That(frm.oCleSpes.dsShared.Tables("SPTESTATE").Select("spt_quadro = 'DF'")(0)("spt_indirest"), [Is].EqualTo("VIA APPIA 12"))
            ' without "vendite a RSM" the sale to San Marino (1006) stays out; without tourism the no-invoice sale to 1004 is in FN
            Assert.That(Sezione(frm, "SPTESTATE", "FN"), [Is].EqualTo({"C1003 ivanonespatt=4000 opattive=1", "SMTJHN75C12Z404X imponibatt=2500 impostaatt=525 opattive=1 picfok=S"}))
            ' A row with only ivanonesp and an exempt amount has no picfok pair, unlike the
            ' counterparties with a valid identifier.
            Assert.That(Sezione(frm, "SPRIGHE", "FN")(0), [Is].EqualTo("C1003 tipmov=V tipdoc=F numregpn=6 ivanonesp=S ivanonespatt=4000"))
            Assert.That(Sezione(frm, "SPRIGHE", "SE"), [Is].EqualTo({"C2004 tipmov=A tipdoc=F numregpn=15 revcharge=S autfatt=S imponibpass=3000 impostapass=630"}))
            ' The SE header repeats the single row's amounts with oppassive=1.
            Assert.That(Sezione(frm, "SPTESTATE", "SE"), [Is].EqualTo({"C2004 imponibpass=3000 impostapass=630 oppassive=1"}))
        End Using
    End Sub

    <Test>
    Public Sub CodiciIvaFuoriCampoEProRata()
        ' 'Elenchi Iva': the pro-rata code (17) is in, the out-of-scope one (16) stays out
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = amb.Nuovo(Sub(n)
                                                   n.ckSpesometro.Checked = True
                                                   n.opUsa1.Checked = True
                                               End Sub, True, DialogResult.Yes, DialogResult.No)
            Dim righe As DataTable = frm.oCleSpes.dsShared.Tables("SPRIGHE")
            Assert.That(frm.oCleSpes.nNuspUsa, [Is].EqualTo(1))
            ' 900D keeps the comparison in Decimal. The filter also requires quadro FA, because a
            ' registration can appear in more than one section.
            Assert.That(righe.Select("sp_numregpn = 17 AND sp_quadro = 'FA'")(0)("sp_ivanonesppass"), [Is].EqualTo(900D))
            ' No row of registration 16 exists in any section, since the filter has no quadro
            ' condition.
            Assert.That(righe.Select("sp_numregpn = 16").Length, [Is].EqualTo(0))
        End Using
    End Sub

    <Test>
    Public Sub PeriodoDiBlackListEAcquistiSanMarino()
        ' Each anonymous object pairs a cbMeseBL value with the registration expected for it.
        ' Every pass opens a fresh Ambiente, so the two runs share no extracted data.
        For Each q In {New With {.Mese = 13, .Reg = 11}, New With {.Mese = 14, .Reg = 12}}
            Using amb As New Ambiente
                Dim frm As FRMEFSPES = amb.Nuovo(Sub(n)
                                                       n.ckBlackList.Checked = True
                                                       n.cbMeseBL.SelectedValue = q.Mese
                                                   End Sub, True, DialogResult.Yes, DialogResult.No)
                Assert.That(frm.oCleSpes.nNuspMeseBL, [Is].EqualTo(q.Mese))
                Assert.That(Quadri(frm), [Is].EqualTo("BL"))
                ' For month 13 the expected line is "numregpn=11 ... imponibpass=600
                ' impostapass=126". For month 14 it is "numregpn=12 ... imponibpass=900
                ' impostapass=189".
                Assert.That(Sezione(frm, "SPRIGHE", "BL"), [Is].EqualTo({"C2003 tipmov=A tipdoc=F numregpn=" & q.Reg & " tipopbl=A imponibpass=" & If(q.Mese = 13, "600 impostapass=126", "900 impostapass=189")}))
            End Using
        Next
        ' The San Marino purchases option runs on its own new Ambiente, apart from the black-list
        ' loop.
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = amb.Nuovo(Sub(n)
                                                   n.ckAcquistiRSM.Checked = True
                                                   n.cbMese.SelectedValue = 3
                                               End Sub, True, DialogResult.Yes, DialogResult.No)
            Assert.That(frm.oCleSpes.IsAcquistiRSM, [Is].True)
            ' The San Marino purchase appears only as an exempt passive amount of 1500, with no
            ' taxable or tax pair.
            Assert.That(Sezione(frm, "SPTESTATE", "SE"), [Is].EqualTo({"C2002 ivanonesppass=1500 oppassive=1"}))
            Assert.That(Sezione(frm, "SPRIGHE", "SE"), [Is].EqualTo({"C2002 tipmov=A tipdoc=F numregpn=13 ivanonesp=S ivanonesppass=1500"}))
        End Using
    End Sub

    <Test>
    Public Sub AnnullaNonLasciaNulla()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = amb.Nuovo(Sub(n) n.ckSpesometro.Checked = True, False)
            Assert.That(amb.Finestre, Has.Member("FRMEFNUSP"))
            ' Both flags are combined with And, so the assertion fails if the run is not cancelled
            ' or if it was still marked new.
            Assert.That(frm.oCleSpes.bNuspAnnullato And Not frm.oCleSpes.bNew, [Is].True)
            ' The three row counts are summed, so any leftover header, row record or testata row
            ' breaks the zero.
            Assert.That(frm.oCleSpes.dsShared.Tables("SPTESTATE").Rows.Count + frm.oCleSpes.dsShared.Tables("SPRIGHE").Rows.Count + frm.oCleSpes.dttTestata.Rows.Count, [Is].EqualTo(0))
            Assert.That(frm.pnSpes.Visible, [Is].False)
            ' After cancelling, New and Open stay available and Save is disabled.
            Assert.That(frm.tlbNuovo.Enabled And frm.tlbApri.Enabled And Not frm.tlbSalva.Enabled, [Is].True)
            Assert.That(NTSCInt(amb.Db.ExecuteScalar("SELECT COUNT(*) FROM spelab")), [Is].EqualTo(0))
        End Using
    End Sub
End Class

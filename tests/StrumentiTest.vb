''' <summary>The run's other tools: listing, cards and entries of the host, printer set-up, help.</summary>
Public Class StrumentiTest
    <Test>
    Public Sub IlBrogliaccioRiportaQuadriTestateERighe()
        Using amb As New Ambiente
            ' bRive is set and the FRMEFSESP action, which presses cmdSeleziona, is stored before
            ' amb.Apri.
            amb.Menu.App.ActKey.bRive = "N"
            amb.Azioni("FRMEFSESP") = Sub(f) CType(f, FRMEFSESP).cmdSeleziona.PerformClick()
            Dim frm = amb.Apri()
            frm.tlbStampa.PerformClick()
            ' The listing is written as a file in the print folder under amb.Cartella, and Single
            ' fails the test unless exactly one file is there.
            Dim strFile As String = IO.Directory.GetFiles(IO.Path.Combine(amb.Cartella, "print")).Single
            Dim righe As String() = IO.File.ReadAllLines(strFile)
            Assert.That(righe(1), [Does].Contain("N. elaborazione: 1"))
            Assert.That(righe(2), [Does].StartWith("    Quadro: FA  Conto: 1001  Descrizione: BETA").And.Contains("Imponibile att.: 5000"))
            Assert.That(righe(3), [Does].StartWith("        Tipo mov.: V  Tipo doc.: F").And.Contains("N. doc.: 12"))
            Assert.That(righe(5), [Does].StartWith("        Tipo mov.: A"))
        End Using
    End Sub
End Class

Public Class ApriProgrammiTest
    <Test>
    Public Sub SchedaDellaTestataERegistrazioneDellaRiga()
        Using amb As New Ambiente
            amb.Menu.App.ActKey.bRive = "N"
            amb.Azioni("FRMEFAPSP") = Sub(f)
                                          CType(f, FRMEFAPSP).edIdelab.Text = "1"
                                          CType(f, FRMEFAPSP).cmdOk.PerformClick()
                                      End Sub
            Dim frm = amb.Apri()
            ' The registration date and number are written straight to row 1 after the form opens,
            ' and tlbApri reloads them before the buttons are used.
            amb.Db.Execute("UPDATE sprighe SET sp_datregpn = '2011-03-10', sp_numregpn = 42 WHERE sp_progr = 1")
            frm.tlbApri.PerformClick()
            frm.grTestate.Focus()
            ' The focused grid decides what each button opens: the header for tlbApriAnagra, the
            ' row for tlbApriPrinot.
            frm.tlbApriAnagra.PerformClick()
            frm.grRighe.Focus()
            frm.tlbApriPrinot.PerformClick()
            Dim aperti = Application.OpenForms.OfType(Of FRMHOSTPROG).ToList
            ' Each key is the program name plus APRI. Account 1001 becomes type C with nine digits
            ' and number 42 has six digits. The date uses ToShortDateString, so the expected text
            ' follows the current culture.
            Assert.That(aperti.Select(Function(p) p.Programma & " " & p.Chiave).ToArray, [Is].EqualTo({"BS--CLIE APRI;C;000001001", "BSCGPRIN APRI;" & #3/10/2011#.ToShortDateString & ";000042"}))
            ' The host windows are closed so that later calls to Single on Application.OpenForms
            ' do not find them.
            aperti.ForEach(Sub(p) p.Close())
        End Using
    End Sub
End Class

Public Class AnagraficheEEscluseTest
    <Test>
    Public Sub AggiornaDatiAnagraficiRiprendeIlNomeCambiato()
        Using amb As New Ambiente
            Dim frm = amb.Nuovo(Sub(n) n.ckSpesometro.Checked = True, True, DialogResult.Yes, DialogResult.No)
            ' The name is changed in anagra after the run is created. tlbAggAnagra, with the Yes
            ' answer queued, brings the new name into the grid and into sptestate without
            ' tlbSalva.
            amb.Db.Execute("UPDATE anagra SET an_descr1 = 'BETA ITALIA SPA' WHERE an_conto = 1001")
            CLE__APP.RisposteTest.Enqueue(DialogResult.Yes)
            frm.tlbAggAnagra.PerformClick()
            Assert.That(frm.pnSpes.Visible And frm.opFA.Checked, [Is].True)
            Assert.That(frm.dsTestate.Tables("SPTESTATE").Select("spt_conto = 1001")(0)("spt_ragsoc"), [Is].EqualTo("BETA ITALIA SPA"))
            Assert.That(amb.Db.ExecuteScalar("SELECT spt_ragsoc FROM sptestate WHERE spt_quadro = 'FA' AND spt_conto = 1001"), [Is].EqualTo("BETA ITALIA SPA"))
        End Using
    End Sub

    <Test>
    Public Sub LeRegistrazioniEscluseSonoIMovimentiLasciatiFuori()
        Using amb As New Ambiente
            Dim frm = amb.Nuovo(Sub(n) n.ckSpesometro.Checked = True, True, DialogResult.Yes, DialogResult.No)
            Dim escluse As String() = Nothing
            amb.Azioni("FRMEFREES") = Sub(f)
                                          Dim r As FRMEFREES = CType(f, FRMEFREES)
                                          Dim gr As NTSGrid = CType(r.Controls.Find("grRees", True)(0), NTSGrid)
                                          ' The excluded entry numbers are read inside the action
                                          ' while FRMEFREES is open, skipping the placeholder row,
                                          ' before tlbApriPN opens an entry.
                                          escluse = gr.Rows.Cast(Of DataGridViewRow).Where(Function(g) Not g.IsNewRow).Select(Function(g) NTSCStr(g.Cells("mi_numreg").Value)).ToArray
                                          r.tlbApriPN.PerformClick()
                                      End Sub
            frm.tlbRegistrazioniEscluse.PerformClick()
            ' Entries 16 and 17 are listed, and year 2012 has one row in spelab.
            Assert.That(escluse, [Is].EqualTo({"16", "17"}))
            Assert.That(NTSCInt(amb.Db.ExecuteScalar("SELECT COUNT(*) FROM spelab WHERE spt_anno = 2012")), [Is].EqualTo(1))
            Dim pn As FRMHOSTPROG = Application.OpenForms.OfType(Of FRMHOSTPROG).Single
            ' The window is closed first, yet its Programma and Dati are still read afterwards;
            ' Distinct shows that all its data rows belong to entry 16.
            pn.Close()
            Assert.That(pn.Programma, [Is].EqualTo("BSCGPRIN"))
            Assert.That(pn.Dati.Rows.Cast(Of DataRow).Select(Function(m) NTSCInt(m("mi_numreg"))).Distinct, [Is].EqualTo({16}))
        End Using
    End Sub
End Class

Public Class StampanteEGuidaTest
    <Test>
    Public Sub ImpostaStampanteEGuidaApronoLeFinestreDellHost()
        Using amb As New Ambiente
            Dim frm = amb.Apri()
            ' After both clicks, the help window is the last one recorded in amb.Finestre and its
            ' title is Guida.
            frm.tlbImpostaStampante.PerformClick()
            frm.tlbGuida.PerformClick()
            Dim guida As Form = Application.OpenForms.OfType(Of FRMHOSTINFO).Single
            guida.Close()
            Assert.That(amb.Finestre.Last, [Is].EqualTo("FRMHOSTINFO"))
            Assert.That(guida.Text, [Is].EqualTo("Guida"))
        End Using
    End Sub
End Class

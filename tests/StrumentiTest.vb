''' <summary>The run's other tools: listing, cards and entries of the host, printer set-up, help.</summary>
Public Class StrumentiTest
    <Test>
    Public Sub IlBrogliaccioRiportaQuadriTestateERighe()
        Using amb As New Ambiente
            amb.Menu.App.ActKey.bRive = "N"
            amb.Azioni("FRMEFSESP") = Sub(f) CType(f, FRMEFSESP).cmdSeleziona.PerformClick()
            Dim frm = amb.Apri()
            frm.tlbStampa.PerformClick()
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
            amb.Db.Execute("UPDATE sprighe SET sp_datregpn = '2011-03-10', sp_numregpn = 42 WHERE sp_progr = 1")
            frm.tlbApri.PerformClick()
            frm.grTestate.Focus()
            frm.tlbApriAnagra.PerformClick()
            frm.grRighe.Focus()
            frm.tlbApriPrinot.PerformClick()
            Dim aperti = Application.OpenForms.OfType(Of FRMHOSTPROG).ToList
            Assert.That(aperti.Select(Function(p) p.Programma & " " & p.Chiave).ToArray, [Is].EqualTo({"BS--CLIE APRI;C;000001001", "BSCGPRIN APRI;" & #3/10/2011#.ToShortDateString & ";000042"}))
            aperti.ForEach(Sub(p) p.Close())
        End Using
    End Sub
End Class

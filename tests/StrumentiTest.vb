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

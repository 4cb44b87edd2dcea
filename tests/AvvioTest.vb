''' <summary>
''' Tests what opening the module does on a new database: the starting toolbar and company data, the
''' FRMEFMSG1 window that keeps appearing until its check box is ticked, and, with bRive set to "N",
''' a one-time import of the old runs into spelab and sprighe.
''' </summary>
Public Class AvvioTest
    <Test>
    Public Sub AvvioSulPrimoFoglioConIDatiDellaDitta()
        Using amb As New Ambiente
            Dim frm As FRMEFSPES = amb.Apri()
            Assert.That(frm.Visible, [Is].True)
            Assert.That(frm.pnSpes.Visible, [Is].False)
            ' At start, only the actions that do not need an open run are enabled.
            Assert.That(frm.tlbNuovo.Enabled And frm.tlbApri.Enabled And frm.tlbDuplica.Enabled And frm.tlbGeneraFile.Enabled, [Is].True)
            Assert.That(frm.tlbSalva.Enabled Or frm.tlbCancella.Enabled Or frm.tlbRecordNuovo.Enabled, [Is].False)
            Assert.That(frm.oCleSpes.strPartitaIvaAzienda, [Is].EqualTo("01234567897"))
            Assert.That(frm.oCleSpes.strCodiceFiscaleAzienda, [Is].EqualTo("01234567897"))
            frm.tlbEsci.PerformClick()
            ' Attendi lets the close be processed, and the test passes whether the form is
            ' disposed or only hidden.
            Ambiente.Attendi()
            Assert.That(frm.IsDisposed OrElse Not frm.Visible, [Is].True)
        End Using
    End Sub

    <Test>
    Public Sub MessaggioRivenditoreFinchéNonSiChiedeDiNonMostrarlo()
        Using amb As New Ambiente
            amb.Azioni("FRMEFMSG1") = Sub(f)
                                          CType(f, FRMEFMSG1).ckMessaggio.Checked = True
                                          CType(f, FRMEFMSG1).cmdOk.PerformClick()
                                      End Sub
            amb.Apri()
            ' Chiudi does not clear Finestre, so a single entry after the second Apri means the
            ' window was not shown again.
            Assert.That(amb.Finestre, [Is].EqualTo({"FRMEFMSG1"}))
            amb.Chiudi()
            amb.Apri()
            Assert.That(amb.Finestre, [Is].EqualTo({"FRMEFMSG1"}))
        End Using
    End Sub

    <Test>
    Public Sub ConChiaveUtenteLeElaborazioniVecchieSonoAcquisiteUnaVolta()
        Using amb As New Ambiente
            amb.Menu.App.ActKey.bRive = "N"
            amb.Apri()
            Assert.That(amb.Finestre, [Is].Empty)
            Assert.That(CLE__APP.MessaggiTest(0), Does.Contain("anni 2011"))
            Dim dt As DataTable = amb.Db.OpenRecordset("SELECT * FROM spelab WHERE codditt = 'DEMO'")
            Assert.That(dt.Rows.Count, [Is].EqualTo(1))
            Assert.That(NTSCInt(dt.Rows(0)("spt_anno")), [Is].EqualTo(2011))
            Dim righe As DataTable = amb.Db.OpenRecordset("SELECT * FROM sprighe WHERE codditt = 'DEMO' ORDER BY sp_progr")
            Assert.That(righe.Rows.Count, [Is].EqualTo(2))
            Assert.That(NTSCDec(righe.Rows(0)("sp_imponibatt")), [Is].EqualTo(5000D))
            Assert.That(NTSCDec(righe.Rows(1)("sp_imponibpass")), [Is].EqualTo(4000D))
            ' The import writes no rows to tscaden.
            Assert.That(NTSCInt(amb.Db.ExecuteScalar("SELECT COUNT(*) FROM tscaden")), [Is].EqualTo(0))
            amb.Chiudi()
            ' The messages are cleared so that an empty list after reopening shows the import did
            ' not run a second time.
            CLE__APP.MessaggiTest.Clear()
            amb.Apri()
            Assert.That(CLE__APP.MessaggiTest, [Is].Empty)
        End Using
    End Sub
End Class

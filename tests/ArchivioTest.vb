''' <summary>Runs kept in the database: open, save, restore, delete, duplicate; run 1 comes from the migration of the old version's data.</summary>
Public Class ArchivioTest
    ''' <summary>
    ''' Avvia gives each test its own environment and form. Chiudi disposes the environment, which
    ''' closes the form and the database and deletes its temporary folder.
    ''' </summary>
    Private amb As Ambiente
    Private frm As FRMEFSPES

    <SetUp>
    Public Sub Avvia()
        amb = New Ambiente
        ' This is set before Apri so that opening the module imports the old data as run 1, the
        ' run every test here opens. AvvioTest shows that with this value no FRMEFMSG1 window is
        ' shown.
        amb.Menu.App.ActKey.bRive = "N"
        frm = amb.Apri()
    End Sub

    <TearDown>
    Public Sub Chiudi()
        amb.Dispose()
    End Sub

    ''' <summary>
    ''' The action answers the FRMEFAPSP dialog when the Ambiente hook sees it shown modally during
    ''' tlbApri's click. It replaces any earlier action under that key, so each call sets the number
    ''' afresh.
    ''' </summary>
    Private Sub ApriElaborazione(ByVal strNumero As String)
        amb.Azioni("FRMEFAPSP") = Sub(f)
                                      CType(f, FRMEFAPSP).edIdelab.Text = strNumero
                                      CType(f, FRMEFAPSP).cmdOk.PerformClick()
                                  End Sub
        frm.tlbApri.PerformClick()
    End Sub

    ''' <summary>
    ''' Counts every row of the table, for all companies.
    ''' </summary>
    Private Function Conta(ByVal strTabella As String) As Integer
        Return NTSCInt(amb.Db.ExecuteScalar("SELECT COUNT(*) FROM " & strTabella))
    End Function

    <Test>
    Public Sub SalvaChiudeERiapreLoSpesometroComeSalvato()
        ApriElaborazione("1")
        Assert.That(frm.pnSpes.Visible And frm.opFA.Checked, [Is].True)
        Assert.That(frm.grvTestate.RowCount, [Is].EqualTo(2))
        Assert.That(frm.grvRighe.RowCount, [Is].EqualTo(1))
        ' While a run is open, neither Nuovo nor Apri is enabled.
        Assert.That(frm.tlbNuovo.Enabled Or frm.tlbApri.Enabled, [Is].False)
        frm.edDescr.Text = "Rivista"
        frm.tlbSalva.PerformClick()
        Assert.That(frm.pnSpes.Visible, [Is].False)
        Assert.That(frm.oCleSpes.lApspIdelab, [Is].EqualTo(1))
        ApriElaborazione("1")
        Assert.That(frm.edDescr.Text, [Is].EqualTo("Rivista"))
        Assert.That(frm.dsTestate.Tables("SPTESTATE").Select("spt_conto = 1001")(0)("spt_imponibatt"), [Is].EqualTo(5000D))
        Assert.That(frm.dsRighe.Tables("SPRIGHE").Rows(0)("sp_numdoc"), [Is].EqualTo(12))
        ' The database still holds two detail rows, although the grid showed one.
        Assert.That(Conta("sprighe"), [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub RipristinaLasciaLoSpesometroComeSalvato()
        ApriElaborazione("1")
        frm.edDescr.Text = "Non salvata"
        ' Yes answers the confirmation box of Ripristina. The description read back from spelab
        ' still starts with "Acquisizione", so the unsaved edit was dropped.
        CLE__APP.RisposteTest.Enqueue(DialogResult.Yes)
        frm.tlbRipristina.PerformClick()
        Assert.That(frm.pnSpes.Visible, [Is].False)
        Assert.That(NTSCStr(amb.Db.ExecuteScalar("SELECT spt_descriz FROM spelab")), [Does].StartWith("Acquisizione"))
        Assert.That(Conta("sptestate"), [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub CancellaEliminaLoSpesometro()
        ApriElaborazione("1")
        CLE__APP.RisposteTest.Enqueue(DialogResult.Yes)
        frm.tlbCancella.PerformClick()
        Assert.That(frm.pnSpes.Visible, [Is].False)
        ' Run 1 is the only run in this database, so all three tables end empty.
        Assert.That(Conta("spelab") + Conta("sptestate") + Conta("sprighe"), [Is].EqualTo(0))
    End Sub

    <Test>
    Public Sub DuplicaCopiaLoSpesometroConINuoviDatiELoApre()
        amb.Azioni("FRMEFDUPL") = Sub(f)
                                      Dim d = CType(f, FRMEFDUPL)
                                      d.edIdelab.Text = "1"
                                      d.edDescriz.Text = "Copia"
                                      d.cbTipocom.SelectedValue = "S"
                                      d.edProtcom.Text = "12345678901234567"
                                      d.edProtdoc.Text = "123456"
                                      d.cmdOk.PerformClick()
                                  End Sub
        frm.tlbDuplica.PerformClick()
        Assert.That(frm.pnSpes.Visible, [Is].True)
        ' The copy gets the next number, 2, today's date and both detail rows of run 1.
        Assert.That(frm.oCleSpes.lIdelab, [Is].EqualTo(2))
        Dim dt As DataTable = amb.Db.OpenRecordset("SELECT * FROM spelab WHERE spt_idelab = 2")
        Assert.That(dt.Rows(0)("spt_descriz"), [Is].EqualTo("Copia"))
        Assert.That(dt.Rows(0)("spt_tipocom"), [Is].EqualTo("S"))
        Assert.That(dt.Rows(0)("spt_protcom"), [Is].EqualTo("12345678901234567"))
        Assert.That(CDate(dt.Rows(0)("spt_dataelab")), [Is].EqualTo(Today))
        Assert.That(NTSCInt(amb.Db.ExecuteScalar("SELECT COUNT(*) FROM sprighe WHERE sp_idelab = 2")), [Is].EqualTo(2))
    End Sub

    <Test>
    Public Sub ApriRifiutaNumeriInesistentiEAnnullamenti()
        ' Run 7 has communication type A. The loop below checks that each message appears
        ' somewhere, not which number produced it.
        amb.Db.Execute("INSERT INTO spelab (codditt, spt_idelab, spt_anno, spt_tipocom) VALUES ('DEMO', 7, 2012, 'A')")
        For Each strNumero As String In {"0", "99", "7"}
            ApriElaborazione(strNumero)
            Assert.That(frm.pnSpes.Visible, [Is].False)
        Next
        For Each strTesto As String In {"Indicare un N° Elaborazione valido", "N° Elaborazione inesistente", "Tipo di comunicazione non selezionabile"}
            Assert.That(CLE__APP.MessaggiTest.Any(Function(m) m.Contains(strTesto)), strTesto)
        Next
    End Sub

    <Test>
    Public Sub LaFinestraNonSiChiudeConUnoSpesometroAperto()
        ApriElaborazione("1")
        ' With a run open, Esci leaves the form open and asks to save or restore; after Salva, it
        ' closes.
        frm.tlbEsci.PerformClick()
        Assert.That(frm.IsDisposed, [Is].False)
        Assert.That(CLE__APP.MessaggiTest.Last, [Does].StartWith("Salvare o ripristinare"))
        frm.tlbSalva.PerformClick()
        frm.tlbEsci.PerformClick()
        Assert.That(frm.IsDisposed, [Is].True)
    End Sub
End Class

Imports System.IO
Imports System.IO.Compression

Public Class FileTest
    ''' <summary>
    ''' 16 characters: eleven digits padded with five spaces. Record and the header assertions
    ''' expect this value at each position where the taxpayer code is written.
    ''' </summary>
    Const CF As String = "01234567897     "

    ''' <summary>F7 from the first sheet: FRMEFSESP takes the first run, FRMEFDATI is filled by dati and confirmed.</summary>
    Private Shared Sub Genera(ByVal amb As Ambiente, ByVal dati As Action(Of FRMEFDATI))
        ' The handlers are registered before the click so they are in place when generating opens
        ' FRMEFSESP and FRMEFDATI.
        AzioniDati(amb, dati)
        amb.Form.tlbGeneraFile.PerformClick()
    End Sub

    Private Shared Sub AzioniDati(ByVal amb As Ambiente, ByVal dati As Action(Of FRMEFDATI))
        amb.Azioni("FRMEFSESP") = Sub(f) CType(f, FRMEFSESP).cmdSeleziona.PerformClick()
        ' The defaults are set first and the test's dati runs after them, so a test can override
        ' any default. The final cmdOk runs after dati, so a dati that clicks Ok itself
        ' (FormatoAggregatoConZipPdfEMail) sees the form's checks before the real confirmation.
        amb.Azioni("FRMEFDATI") = Sub(f)
                                      Dim d As FRMEFDATI = CType(f, FRMEFDATI)
                                      d.opA4_0.Checked = True
                                      d.edB28.Text = "461000"
                                      d.edB38.Text = "ALFA COMMERCIO SRL"
                                      d.edPath.Text = amb.Cartella
                                      dati(d)
                                      d.cmdOk.PerformClick()
                                  End Sub
    End Sub

    Private Shared Function El(ByVal strCodice As String, ByVal strValore As String, Optional ByVal bDestra As Boolean = False) As String
        ' Code followed by a 16-character value, left-aligned unless bDestra. For example,
        ' El("FA001004", "1", True) is "FA001004" plus 15 spaces and "1". PadLeft and PadRight
        ' never cut a longer value.
        Return strCodice & If(bDestra, strValore.PadLeft(16), strValore.PadRight(16))
    End Function

    ''' <summary>The lines of a file read in its code page 1252, each checked: CR LF, 1898 bytes, "A" last.</summary>
    Private Shared Function Righe(ByVal strFile As String) As String()
        ' Decoding the raw bytes with code page 1252 maps each byte to one character, so the
        ' lengths checked below are byte counts; MÜLLER in FormatoAnaliticoDivisoInPiuFile depends
        ' on this.
        Dim s As String = System.Text.Encoding.GetEncoding(1252).GetString(File.ReadAllBytes(strFile))
        ' Splitting on LF and on CRLF gives the same number of parts only when every LF is
        ' preceded by CR. The text must also end with CRLF.
        Assert.That(s.EndsWith(vbCrLf) And s.Split(ChrW(10)).Length = s.Split({vbCrLf}, StringSplitOptions.None).Length, [Is].True)
        ' The final CRLF is removed before splitting so the array has no empty last element.
        Dim r As String() = s.Remove(s.Length - 2).Split({vbCrLf}, StringSplitOptions.None)
        Assert.That(r.All(Function(l) l.Length = 1898 And l.EndsWith("A")), [Is].True)
        Return r
    End Function

    ''' <summary>Record header of C, D, E: taxpayer, module, software house; the elements from 90.</summary>
    Private Shared Sub Record(ByVal l As String, ByVal strTipo As String, ByVal nModulo As Integer, ByVal strElementi As String)
        ' 1 type letter + 16 (CF) + 8 (module) + 48 spaces + 11 digits + 5 spaces = 89 characters.
        Assert.That(l.Substring(0, 89), [Is].EqualTo(strTipo & CF & nModulo.ToString("00000000") & Space(48) & "01234567890" & Space(5)))
        ' 89 + 1808 + 1 = 1898, the line length Righe requires. The elements after the header are
        ' padded with spaces up to the closing "A".
        Assert.That(l.Substring(89), [Is].EqualTo(strElementi.PadRight(1808) & "A"))
    End Sub

    Private Shared Sub RecordZ(ByVal l As String, ByVal nC As Integer, ByVal nD As Integer, ByVal nE As Integer)
        ' "Z" + 14 spaces + 9 digits + three 9-digit counts of C, D and E records + 1846 spaces +
        ' "A" = 1898 characters.
        Assert.That(l, [Is].EqualTo("Z" & Space(14) & "000000001" & nC.ToString("000000000") & nD.ToString("000000000") & nE.ToString("000000000") & Space(1846) & "A"))
    End Sub

    Private Shared Function TestoPdf(ByVal strFile As String) As String
        ' PdfPig opens the file, and the text of every page is joined with LF. Using disposes the
        ' document before the function returns.
        Using pdf As UglyToad.PdfPig.PdfDocument = UglyToad.PdfPig.PdfDocument.Open(strFile)
            Return String.Join(vbLf, pdf.GetPages().Select(Function(p) p.Text))
        End Using
    End Function

    ''' <summary>A format B run (number 1, year 2015) with sections BL, FE, FR, TU, inserted as saved runs are.</summary>
    Private Shared Sub ElaborazioneB(ByVal amb As Ambiente)
        ' One saved run: number 1, year 2015, format B, with the flags of its four sections set to
        ' "S".
        amb.Db.Execute("INSERT INTO spelab (codditt, spt_idelab, spt_descriz, spt_anno, spt_tipocom, spt_quadrobl, spt_quadrofe, spt_quadrofr, spt_quadrotu, spt_formato) VALUES ('DEMO', 1, 'Analitico', 2015, 'O', 'S', 'S', 'S', 'S', 'B')")
        ' One header per section: BL with a foreign VAT id and an address, FE and FR with Italian
        ' VAT numbers, and TU with a person's fiscal code.
        amb.Db.Execute("INSERT INTO sptestate (codditt, spt_idelab, spt_quadro, spt_idencf, spt_tipopbl, spt_pariva, spt_codfis, spt_cognome, spt_nome, spt_ragsoc, spt_datnasc, spt_comuest, spt_provest, spt_cittest, spt_statest, spt_indirest, spt_idiva) VALUES " &
            "('DEMO', 1, 'BL', 'FR12345678901', 'B', '', '', '', '', 'DUPONT SARL', '', '', '', 'PARIS', '28', '3 RUE DE LA PAIX 75002', 'FR12345678901'), " &
            "('DEMO', 1, 'FE', '00000010215', '', '00000010215', '', '', '', '', '', '', '', '', '', '', ''), ('DEMO', 1, 'FR', '00000020214', '', '00000020214', '', '', '', '', '', '', '', '', '', '', ''), " &
            "('DEMO', 1, 'TU', 'RSSMRA80A01H501U', '', '', 'RSSMRA80A01H501U', 'ROSSI', 'MARIO', '', '1980-01-01', 'ROMA', 'RM', '', '', '', '')")
        amb.Db.Execute("INSERT INTO sprighe (codditt, sp_idelab, sp_progr, sp_quadro, sp_idencf, sp_pariva, sp_tipmov, sp_tipdoc, sp_datdoc, sp_datreg, sp_alfdoc, sp_numdoc, sp_imponibatt, sp_impostaatt, sp_tipopbl) VALUES " &
            "('DEMO', 1, 1, 'BL', 'FR12345678901', '', 'V', 'F', '2015-02-01', '2015-02-01', '', 3, 3000, 0, 'B'), ('DEMO', 1, 2, 'BL', 'FR12345678901', '', 'V', 'N', '2015-02-20', '2015-02-20', '', 4, 500, 0, 'B'), " &
            "('DEMO', 1, 3, 'FE', '00000010215', '00000010215', 'V', 'F', '2015-03-10', '2015-03-12', 'A', 12, 1000.40, 220, ''), ('DEMO', 1, 4, 'FE', '00000010215', '00000010215', 'V', 'F', '2015-03-20', '2015-03-20', '', 13, 2500, 550, ''), " &
            "('DEMO', 1, 5, 'FR', '00000020214', '00000020214', 'A', 'F', '2015-05-02', '2015-05-04', '', 77, 0, 0, ''), ('DEMO', 1, 6, 'TU', 'RSSMRA80A01H501U', '', 'V', 'F', '2015-07-01', '2015-07-01', '', 5, 1500, 330, '')")
        '**** il documento ricevuto ha gli importi fra quelli passivi
        amb.Db.Execute("UPDATE sprighe SET sp_imponibpass = 4000, sp_impostapass = 880 WHERE sp_quadro = 'FR'")
    End Sub

    <Test>
    Public Sub FormatoAggregatoConZipPdfEMail()
        Dim strMail As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "mail")
        If Directory.Exists(strMail) Then Directory.Delete(strMail, True)
        Using amb As New Ambiente
            ' bRive is set to "N" here; ConLaChiaveRivenditoreNonSiGeneraNulla, which leaves it
            ' alone, gets no file at all.
            amb.Menu.App.ActKey.bRive = "N"
            amb.Apri()
            Dim bAperta As Boolean, strAvviso As String = ""
            ' The first Ok is pressed with edB28 empty. The form must stay open and show the last
            ' message about 'Codice attività'. The fields are then filled, and AzioniDati presses
            ' Ok again.
            Genera(amb, Sub(d)
                            d.edB28.Text = ""
                            d.cmdOk.PerformClick()
                            bAperta = d.Visible
                            strAvviso = CLE__APP.MessaggiTest.Last
                            d.edB28.Text = "461000"
                            d.ckZipFile.Checked = True
                            d.ckInviaEmail.Checked = True
                            d.edEmail1.Text = "studio@example.it"
                            d.edEmail2.Text = "ditta@example.it"
                        End Sub)
            Assert.That(bAperta, [Is].True)
            Assert.That(strAvviso, Does.Contain("'Codice attività'"))
            ' Only the selection form and the data form were opened, in this order.
            Assert.That(amb.Finestre, [Is].EqualTo({"FRMEFSESP", "FRMEFDATI"}))

            Dim strFile As String = Path.Combine(amb.Cartella, "DEMO_1_2011_1.spe")
            Dim r As String() = Righe(strFile)
            ' The record types in order are A, B, C, E and Z, with no D records for this
            ' aggregated run.
            Assert.That(r.Select(Function(l) l(0)), [Is].EqualTo("ABCEZ".ToCharArray))
            Assert.That(r(0), [Is].EqualTo("A" & Space(14) & "NSP0001" & CF & Space(483) & "00000000" & Space(1368) & "A"))
            Dim b As String = r(1)
            ' Substring is 0-based while the Mid calls below are 1-based, so Mid(b, 130, 17)
            ' starts right after these 129 characters.
            Assert.That(b.Substring(0, 129), [Is].EqualTo("B" & CF & "00000001" & Space(48) & "01234567890" & Space(5) & "100" & New String("0"c, 23) & "10" & "100000000001"))
            ' Seventeen characters: the eleven-digit VAT number of CF followed by the six-digit
            ' "461000" typed into edB28.
            Assert.That(Mid(b, 130, 17) & Mid(b, 265, 9), [Is].EqualTo("01234567897461000" & " 00000000"))
            ' The 60-character name from edB38, trimmed, then the 6 characters at 376 ("2011" and
            ' two spaces) and the 2 at 398.
            Assert.That(Mid(b, 316, 60).TrimEnd & "|" & Mid(b, 376, 6) & Mid(b, 398, 2), [Is].EqualTo("ALFA COMMERCIO SRL|2011  00"))
            Assert.That(Mid(b, 571, 31), [Is].EqualTo(Space(16) & "000000 00000000"))
            ' The C record of module 1 lists two counterparties with their counts and totals, each
            ' value right-aligned through El.
            Record(r(2), "C", 1, El("FA001001", "00000010215") & El("FA001004", "1", True) & El("FA001007", "5000", True) & El("FA001008", "1000", True) &
                   El("FA002001", "00000020214") & El("FA002005", "1", True) & El("FA002012", "4000", True) & El("FA002013", "800", True))
            Record(r(3), "E", 1, El("TA001001", "2", True))
            RecordZ(r(4), 1, 0, 1)
            ' After generation spelab holds both the VAT number and the fiscal code, and they are
            ' concatenated here with ||.
            Assert.That(amb.Db.OpenRecordset("SELECT spt_pariva || spt_codfis AS x FROM spelab WHERE spt_idelab = 1").Rows(0)("x"), [Is].EqualTo("0123456789701234567897"))

            ' The zip holds exactly the .spe file, with the same text as the file on disk.
            Using z As ZipArchive = ZipFile.OpenRead(Path.Combine(amb.Cartella, "DEMO_1_2011.zip"))
                Assert.That(z.Entries.Single.Name, [Is].EqualTo("DEMO_1_2011_1.spe"))
                Using s As New StreamReader(z.Entries(0).Open)
                    Assert.That(s.ReadToEnd, [Is].EqualTo(File.ReadAllText(strFile)))
                End Using
            End Using
            ' The temporary zip folder is gone after the run.
            Assert.That(Directory.Exists(Path.Combine(amb.Cartella, "ZIP_TEMPORANEA")), [Is].False)
            Dim strPdf As String = TestoPdf(Path.Combine(amb.Cartella, "DEMO_1_2011_1.pdf"))
            ' The PDF carries the company data but no section heading "Quadro FA" in this run.
            Assert.That(strPdf, Does.Contain("Denominazione: ALFA COMMERCIO SRL").And.Contain("Partita IVA: 01234567897").And.Contain("Anno di riferimento: 2011").And.Not.Contain("Quadro FA"))

            Dim strEml As String = File.ReadAllText(Directory.GetFiles(strMail, "*.eml").Single)
            Assert.That(strEml, Does.Contain("studio@example.it").And.Contain("ditta@example.it").And.Contain("From: spesometro@localhost"))
            ' The zip and the PDF are attached, while the bare .spe file is not.
            Assert.That(strEml, Does.Contain("filename=DEMO_1_2011.zip").And.Contain("filename=DEMO_1_2011_1.pdf").And.Not.Contain("filename=DEMO_1_2011_1.spe"))
        End Using
    End Sub

    <Test>
    Public Sub FormatoAnaliticoDivisoInPiuFile()
        Using amb As New Ambiente
            '**** chiave rivenditore con la partita iva della ditta
            amb.Menu.App.ActKey.strPartitaIva = "01234567897"
            ' The saved run is inserted before Apri, so the form finds it when generating.
            ElaborazioneB(amb)
            '**** una lettera che ConvCaratteriSpeciali lascia: un byte, come le altre
            amb.Db.Execute("UPDATE sptestate SET spt_cognome = 'MÜLLER' WHERE spt_quadro = 'TU'")
            ' With the setting at 5, the data is split over the four files checked below.
            amb.Menu.SaveSettingBus("BSEFSPES", "OPZIONI", ".", "NumeroRighePerFile", "5", " ", "NS.", "SSS", "...")
            amb.Apri()
            Genera(amb, Sub(d) d.ckStampaQuadri.Checked = True)

            ' Exactly the files numbered 1 to 4 are expected. Righe then checks the line format of
            ' each one.
            Dim f As String() = Enumerable.Range(1, 4).Select(Function(k) Path.Combine(amb.Cartella, "DEMO_1_2015_" & k & ".spe")).ToArray
            Dim r As String()() = f.Select(AddressOf Righe).ToArray
            For k As Integer = 0 To 3
                ' Only the first file carries C records; files 2 to 4 carry D records.
                Assert.That(r(k).Select(Function(l) l(0)), [Is].EqualTo(If(k = 0, "ABCEZ", "ABDEZ").ToCharArray))
                ' File k+1 carries its own number and then 0004 in characters 522–529; for
                ' example, the third file has "00030004".
                Assert.That(Mid(r(k)(0), 522, 8), [Is].EqualTo("000" & (k + 1) & "0004"))
                ' The same B-record characters 116–129 are repeated in every file.
                Assert.That(Mid(r(k)(1), 116, 14), [Is].EqualTo("01001110000011"))
            Next
            ' The address is split across two BL001010 elements, the second starting with "+ ".
            ' spt_statest "28" is written as "028", and the credit note of 500 goes under
            ' BL005001.
            Record(r(0)(2), "C", 1, El("BL001007", "DUPONT SARL") & El("BL001008", "PARIS") & El("BL001009", "028", True) & El("BL001010", "3 RUE DE LA PAIX") & El("BL001010", "+ 75002") &
                   El("BL002001", "FR12345678901") & El("BL002003", "1", True) & El("BL003001", "3000", True) & El("BL005001", "500", True) & Space(8))
            Record(r(0)(3), "E", 1, El("TA003002", "1", True))
            RecordZ(r(0)(4), 1, 0, 1)
            ' Dates are written as DDMMYYYY, alfdoc and number are joined as "A/12", and 1000.40
            ' becomes 1000.
            Record(r(1)(2), "D", 1, El("FE001001", "00000010215") & El("FE001007", "10032015", True) & El("FE001008", "12032015", True) & El("FE001009", "A/12") & El("FE001010", "1000", True) &
                   El("FE001011", "220", True) & El("FE002001", "00000010215") & El("FE002007", "20032015", True) & El("FE002008", "20032015", True) & El("FE002009", "13") &
                   El("FE002010", "2500", True) & El("FE002011", "550", True))
            Record(r(1)(3), "E", 1, El("TA004001", "2", True))
            ' The second file has 0 C, 1 D and 1 E record.
            RecordZ(r(1)(4), 0, 1, 1)
            ' The FR amounts are the 4000 and 880 set by the UPDATE in ElaborazioneB, not the zero
            ' active ones.
            Record(r(2)(2), "D", 1, El("FR001001", "00000020214") & El("FR001003", "02052015", True) & El("FR001004", "04052015", True) & El("FR001008", "4000", True) & El("FR001009", "880", True))
            ' MÜLLER keeps its Ü. Because code page 1252 writes it as one byte, the line still
            ' measures 1898 in Righe.
            Record(r(3)(2), "D", 1, El("TU001001", "MÜLLER") & El("TU001002", "MARIO") & El("TU001003", "01011980", True) & El("TU001004", "ROMA") & El("TU001005", "RM") &
                   El("TU001009", "01072015", True) & El("TU001010", "01072015", True) & El("TU001011", "5") & El("TU001012", "1500", True) & El("TU001013", "330", True))
            Record(r(3)(3), "E", 1, El("TA011001", "1", True))
            ' The final message names the last file written and says that the run ended.
            Assert.That(CLE__APP.MessaggiTest.Last, Does.Contain("DEMO_1_2015_4.spe").And.Contain("terminata"))

            Dim strPdf As String = TestoPdf(Path.Combine(amb.Cartella, "DEMO_1_2015_1.pdf"))
            ' The PDF of the first file lists the last file's name and prints fields by section,
            ' module and field number.
            Assert.That(strPdf, Does.Contain("DEMO_1_2015_4.spe").And.Contain("Quadro FE modulo 002 campo 010: 2500").And.Contain("Quadro BL modulo 001 campo 010: + 75002"))
        End Using
    End Sub

    <Test>
    Public Sub DatiDiUnaPersonaFisicaEScelteRiproposte()
        Using amb As New Ambiente
            amb.Menu.App.ActKey.bRive = "N"
            amb.Apri()
            Dim bPersona As Boolean
            Genera(amb, Sub(d)
                            d.edB2.Focus()
                            d.edB2.Text = " rssmra80a01h501u"
                            d.edB27.Focus()
                            ' This is captured inside the handler, before AzioniDati presses Ok:
                            ' personal fields are enabled, the company name is disabled and empty.
                            bPersona = d.bPersonaFisica And d.edB32.Enabled And d.opB34_0.Enabled And Not d.edB38.Enabled And d.edB38.Text = ""
                            d.edB32.Text = "ROSSI" : d.edB33.Text = "MARIO" : d.edB35.Text = "01/01/1980" : d.edB36.Text = "ROMA" : d.edB37.Text = "RM"
                            d.ckZipFile.Checked = True
                            d.edEmail1.Text = "studio@example.it"
                        End Sub)
            Assert.That(bPersona, [Is].True)
            Dim r As String() = Righe(Path.Combine(amb.Cartella, "DEMO_1_2011_1.spe"))
            Assert.That(Mid(r(0), 23, 16) & Mid(r(1), 2, 16), [Is].EqualTo("RSSMRA80A01H501URSSMRA80A01H501U"))
            ' The surname and name columns, then "M", the birth date as DDMMYYYY, place and
            ' province, and an empty company name.
            Assert.That(Mid(r(1), 221, 44).TrimEnd & "|" & Mid(r(1), 265, 51).TrimEnd & "|" & Mid(r(1), 316, 60).Trim, [Is].EqualTo("ROSSI                   MARIO|M01011980ROMA                                    RM|"))

            Dim strProposte As String = ""
            ' The second generation records what the data form proposes and then cancels. The
            ' queued Yes answers the question that cancelling asks.
            amb.Azioni("FRMEFDATI") = Sub(f)
                                          Dim d As FRMEFDATI = CType(f, FRMEFDATI)
                                          strProposte = String.Join("|", d.edB2.Text, d.edB38.Enabled, d.opA4_0.Checked, d.edPath.Text, d.ckZipFile.Checked, d.edEmail1.Text, d.edEmail1.Enabled, d.ckStampaQuadri.Enabled)
                                          CLE__APP.RisposteTest.Enqueue(DialogResult.Yes)
                                          d.cmdAnnulla.PerformClick()
                                      End Sub
            amb.Form.tlbGeneraFile.PerformClick()
            ' The code is back to the company's, edB38 is enabled again, the path gets a trailing
            ' backslash, and zip and e-mail are kept. The e-mail field is disabled because
            ' ckInviaEmail was not ticked.
            Assert.That(strProposte, [Is].EqualTo("01234567897|True|True|" & amb.Cartella & "\|True|studio@example.it|False|True"))
        End Using
    End Sub

    ''' <summary>Nuovo of type A, chosen after ticking tourism: cancellation of protocol 15012345678901234/123456, year 2015, second quarter; FRMEFDATI as set before.</summary>
    Private Shared Sub Annullamento(ByVal amb As Ambiente)
        amb.Azioni("FRMEFNUSP") = Sub(f)
                                      Dim n As FRMEFNUSP = CType(f, FRMEFNUSP)
                                      n.edDescriz.Text = "Annullamento"
                                      n.edAnno.Text = "2015"
                                      ' Tourism is ticked before the type is set to "A".
                                      ' FileDiAnnullamentoSoloSeConfermato then finds bNuspTurismo
                                      ' False, so choosing the type clears it.
                                      n.ckTurismo.Checked = True
                                      n.cbTipocom.SelectedValue = "A"
                                      n.edProtcom.Text = "15012345678901234"
                                      n.edProtdoc.Text = "123456"
                                      n.cbMeseAnnullamento.SelectedValue = 14
                                      n.cmdOk.PerformClick()
                                  End Sub
        amb.Form.tlbNuovo.PerformClick()
    End Sub

    <Test>
    Public Sub FileDiAnnullamentoSoloSeConfermato()
        Using amb As New Ambiente
            amb.Menu.App.ActKey.bRive = "N"
            ' Or adds the module to the ones already enabled instead of replacing them.
            amb.Menu.ModuliExt = amb.Menu.ModuliExt Or EnumModuliExt.SP
            Dim frm As FRMEFSPES = amb.Apri()
            ' The first data form is cancelled, and the queued Yes confirms the cancellation.
            amb.Azioni("FRMEFDATI") = Sub(f)
                                          CLE__APP.RisposteTest.Enqueue(DialogResult.Yes)
                                          CType(f, FRMEFDATI).cmdAnnulla.PerformClick()
                                      End Sub
            Annullamento(amb)
            Dim n As Integer = frm.oCleSpes.lNuspIdelab
            Assert.That(amb.Finestre, [Is].EqualTo({"FRMEFNUSP", "FRMEFDATI"}))
            Assert.That(Directory.GetFiles(amb.Cartella, "*.spe"), [Is].Empty)
            ' The cancelled attempt leaves neither a file nor a spelab row for that number.
            Assert.That(NTSCInt(amb.Db.ExecuteScalar("SELECT COUNT(*) FROM spelab WHERE spt_idelab = @p0", n)), [Is].EqualTo(0))

            ' AzioniDati replaces the cancelling handler with one that confirms, without the model
            ' printout and with a zip.
            AzioniDati(amb, Sub(d)
                                d.ckStampaModello.Checked = False
                                d.ckZipFile.Checked = True
                            End Sub)
            Annullamento(amb)
            Assert.That(frm.oCleSpes.lNuspIdelab, [Is].EqualTo(n))
            Dim strFile As String = "DEMO_" & n & "_2015_ANNULL"
            Dim r As String() = Righe(Path.Combine(amb.Cartella, strFile & ".spe"))
            ' The cancellation file has only three records: A, B and Z.
            Assert.That(r.Length, [Is].EqualTo(3))
            Assert.That(r(0).Substring(0, 38), [Is].EqualTo("A" & Space(14) & "NSP0001" & CF))
            ' From character 90 come "001", the protocol, the document number, "00" and twelve
            ' zeros, followed by the year and quarter at 376 ("2015T2").
            Assert.That(r(1).Substring(89, 40) & Mid(r(1), 376, 6), [Is].EqualTo("001" & "15012345678901234" & "123456" & "00" & New String("0"c, 12) & "2015T2"))
            ' The Z record counts no C, D or E records.
            RecordZ(r(2), 0, 0, 0)
            ' Confirming saves the run with spt_tipocom "A".
            Assert.That(amb.Db.ExecuteScalar("SELECT spt_tipocom FROM spelab WHERE spt_idelab = @p0", n), [Is].EqualTo("A"))
            Assert.That(frm.oCleSpes.bNuspTurismo, [Is].False)
            ' No PDF exists because ckStampaModello was cleared.
            Assert.That(Directory.GetFiles(amb.Cartella, "*.pdf"), [Is].Empty)
            Using z As ZipArchive = ZipFile.OpenRead(Path.Combine(amb.Cartella, strFile & ".zip"))
                Assert.That(z.Entries.Single.Name, [Is].EqualTo(strFile & ".spe"))
            End Using
            Assert.That(CLE__APP.MessaggiTest.Last, Does.Contain(strFile & ".spe"))
            ' The run panel stays hidden after the cancellation file is written.
            Assert.That(frm.pnSpes.Visible, [Is].False)
        End Using
    End Sub

    <Test>
    Public Sub ControlliPrimaDellaScrittura()
        Using amb As New Ambiente
            ElaborazioneB(amb)
            amb.Apri()
            amb.Azioni("FRMEFSESP") = Sub(f) CType(f, FRMEFSESP).cmdSeleziona.PerformClick()
            ' Each call applies its SQL, queues a No for the question the failed check asks, and
            ' returns the last message. The SQL stays applied, so each call builds on the previous
            ' ones.
            Dim prova = Function(strSql As String) As String
                            amb.Db.Execute(strSql)
                            CLE__APP.RisposteTest.Enqueue(DialogResult.No)
                            amb.Form.tlbGeneraFile.PerformClick()
                            Return CLE__APP.MessaggiTest.Last
                        End Function
            ' An empty spt_idiva on the BL header produces a message naming the section and the
            ' counterparty.
            Assert.That(prova("UPDATE sptestate SET spt_idiva = '' WHERE spt_quadro = 'BL'"), Does.Contain("'BL - Operazioni con paesi Black-List").And.Contain("'FR12345678901'"))
            ' Restoring spt_idiva and blanking the FR VAT number gives the inconsistent-data
            ' message instead.
            Assert.That(prova("UPDATE sptestate SET spt_idiva = 'FR1' WHERE spt_quadro = 'BL'; UPDATE sptestate SET spt_pariva = '' WHERE spt_quadro = 'FR'"), Does.Contain("dati incongruenti"))
            ' Those inconsistencies are written to a log named after the company and run number.
            Assert.That(File.ReadAllText(Path.Combine(amb.Cartella, "Spesometro_DEMO_1_PreScritturaFile.log")), Does.Contain("Quadro FR - Conto C/F 00000020214: manca partita IVA"))
            ' Once every header has a VAT number, the tax variation set among the passive amounts
            ' of row 2 is reported as a credit-note problem.
            Assert.That(prova("UPDATE sptestate SET spt_pariva = '1'; UPDATE sprighe SET sp_impvarpass = 10 WHERE sp_progr = 2"), Does.Contain("note di accredito"))
            Assert.That(amb.Finestre.Contains("FRMEFDATI"), [Is].False)
        End Using
    End Sub

    <Test>
    Public Sub NoteDiAccreditoCorretteRisalvando()
        Using amb As New Ambiente
            amb.Menu.App.ActKey.bRive = "N"
            ElaborazioneB(amb)
            '**** la nota di credito di vendita (BL) con la variazione d'imposta fra le passive
            amb.Db.Execute("UPDATE sprighe SET sp_impvarpass = 10 WHERE sp_progr = 2")
            amb.Apri()
            ' The saved run 1 is opened through FRMEFAPSP and saved again with no edits.
            amb.Azioni("FRMEFAPSP") = Sub(f)
                                          CType(f, FRMEFAPSP).edIdelab.Text = "1"
                                          CType(f, FRMEFAPSP).cmdOk.PerformClick()
                                      End Sub
            amb.Form.tlbApri.PerformClick()
            amb.Form.tlbSalva.PerformClick()
            Dim dt As DataTable = amb.Db.OpenRecordset("SELECT sp_impvaratt, sp_impvarpass, spt_impvaratt, spt_impvarpass FROM sprighe JOIN sptestate ON spt_idelab = sp_idelab AND spt_quadro = sp_quadro AND spt_idencf = sp_idencf WHERE sp_idelab = 1 AND sp_progr = 2")
            ' After saving again, the 10 sits among the active variations on both the row and its
            ' header: {10, 0, 10, 0}.
            Assert.That(dt.Rows(0).ItemArray.Select(Function(v) NTSCDec(v)), [Is].EqualTo({10D, 0D, 10D, 0D}))
            Genera(amb, Sub(d)
                        End Sub)
            ' The generated BL record now carries BL005002 = 10 after the 500 of BL005001.
            Assert.That(Righe(Path.Combine(amb.Cartella, "DEMO_1_2015_1.spe"))(2), Does.Contain(El("BL005001", "500", True) & El("BL005002", "10", True) & Space(8)))
        End Using
    End Sub

    <Test>
    Public Sub ConLaChiaveRivenditoreNonSiGeneraNulla()
        Using amb As New Ambiente
            ElaborazioneB(amb)
            amb.Apri()
            amb.Azioni("FRMEFSESP") = Sub(f) CType(f, FRMEFSESP).cmdSeleziona.PerformClick()
            amb.Azioni("FRMEFDATI") = Sub(f)
                                          CLE__APP.RisposteTest.Enqueue(DialogResult.Yes)
                                          CType(f, FRMEFDATI).cmdAnnulla.PerformClick()
                                      End Sub
            ' Cancelling the data form asks "Annullare la generazione", answered by the queued
            ' Yes.
            amb.Form.tlbGeneraFile.PerformClick()
            Assert.That(CLE__APP.MessaggiTest.Last, Does.StartWith("Annullare la generazione"))
            ' Confirming the data form without bRive "N" only produces the reseller-key message.
            Genera(amb, Sub(d)
                        End Sub)
            Assert.That(CLE__APP.MessaggiTest.Last, Does.Contain("CHIAVE RIVENDITORE"))
            ' No file starting with "DEMO" is written to the folder.
            Assert.That(Directory.GetFiles(amb.Cartella, "DEMO*"), [Is].Empty)
            Assert.That(amb.Db.ExecuteScalar("SELECT spt_codfis FROM spelab"), [Is].EqualTo(""))
            Annullamento(amb)
            ' The cancellation run is also refused with the same message.
            Assert.That(CLE__APP.MessaggiTest.Last, Does.Contain("CHIAVE RIVENDITORE"))
            Assert.That(Directory.GetFiles(amb.Cartella, "DEMO*"), [Is].Empty)
            ' spelab still holds only the run inserted by ElaborazioneB.
            Assert.That(NTSCInt(amb.Db.ExecuteScalar("SELECT COUNT(*) FROM spelab")), [Is].EqualTo(1))
        End Using
    End Sub
End Class

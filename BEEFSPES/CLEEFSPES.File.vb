Imports System.IO
Imports UglyToad.PdfPig.Core
Imports UglyToad.PdfPig.Writer

Partial Public Class CLEEFSPES

    '**** Quadri nell'ordine del file telematico
    Private Shared ReadOnly strQuadriFile As String() = {"FA", "SA", "BL", "FE", "FR", "NE", "NR", "DF", "FN", "SE", "TU"}

    '**** Dati anagrafici della testata (controparte) riportati sulle righe con i nomi sp_*
    Private Const strAnagraficaRighe As String = "t.spt_cognome AS sp_cognome, t.spt_nome AS sp_nome, t.spt_ragsoc AS sp_ragsoc, t.spt_datnasc AS sp_datanasc, " &
        "t.spt_comuest AS sp_comuest, t.spt_provest AS sp_provest, t.spt_statestnasc AS sp_statestnasc, t.spt_cittest AS sp_cittest, " &
        "t.spt_statest AS sp_statest, t.spt_indirest AS sp_indirest, t.spt_idiva AS sp_idiva"

    Private Const strJoinTestate As String = " FROM sprighe r JOIN sptestate t ON t.codditt = r.codditt AND t.spt_idelab = r.sp_idelab AND t.spt_quadro = r.sp_quadro AND t.spt_idencf = r.sp_idencf "

    ''' <summary>True when no aggregated row (FA, SA, BL) of run lIdelab holds a credit note on the wrong side (a sale with passive variations or a purchase with active ones).</summary>
    Public Function GeneraFileCheckNoteCred() As Boolean
        Return NTSCInt(Db.ExecuteScalar("SELECT COUNT(*) FROM sprighe WHERE codditt = @p0 AND sp_idelab = @p1 AND sp_quadro IN ('FA', 'SA', 'BL') AND sp_tipdoc = 'N' AND " &
            "((sp_tipmov = 'A' AND (sp_imponibvaratt <> 0 OR sp_impvaratt <> 0)) OR (sp_tipmov <> 'A' AND (sp_imponibvarpass <> 0 OR sp_impvarpass <> 0)))", Ditta, lIdelab)) = 0
    End Function

    ''' <summary>True when a header that needs the foreign VAT identifier (BL, SE with San Marino) has none; its section and Conto C/F in the arguments.</summary>
    Public Function RigheConIdivaNullo(ByRef strQuadro As String, ByRef strConto As String) As Boolean
        Dim dt As DataTable = Db.OpenRecordset("SELECT spt_quadro, spt_idencf FROM sptestate WHERE codditt = @p0 AND spt_idelab = @p1 AND TRIM(spt_idiva) = '' AND " &
            "(spt_quadro = 'BL' OR (spt_quadro = 'SE' AND (CAST(spt_statest AS INTEGER) = 37 OR CAST(spt_statestnasc AS INTEGER) = 37))) ORDER BY spt_quadro, spt_idencf LIMIT 1", Ditta, lIdelab)
        If dt.Rows.Count = 0 Then Return False
        strQuadro = NTSCStr(dt.Rows(0)("spt_quadro"))
        strConto = NTSCStr(dt.Rows(0)("spt_idencf"))
        Return True
    End Function

    ''' <summary>True when every counterparty of run lIdelab has the identifier its section needs; otherwise lists them in the log strNomeFileLOG and returns False.</summary>
    Public Function ScriviLogPreScritturaFile() As Boolean
        Dim dt As DataTable = Db.OpenRecordset("SELECT DISTINCT t.spt_quadro, t.spt_idencf, CASE WHEN t.spt_quadro IN ('FA', 'FE', 'NE') THEN 'partita IVA o codice fiscale' " &
            "WHEN t.spt_quadro IN ('SA', 'DF') THEN 'codice fiscale' WHEN t.spt_quadro IN ('FR', 'NR') THEN 'partita IVA' WHEN t.spt_quadro = 'TU' THEN 'cognome' " &
            "ELSE 'cognome o ragione sociale' END AS xx_manca" & strJoinTestate & "WHERE r.codditt = @p0 AND r.sp_idelab = @p1 AND r.sp_riepilogativo <> 'S' AND (" &
            "(t.spt_quadro IN ('FA', 'FE', 'NE') AND TRIM(t.spt_pariva) = '' AND TRIM(t.spt_codfis) = '') OR (t.spt_quadro IN ('SA', 'DF') AND TRIM(t.spt_codfis) = '') OR " &
            "(t.spt_quadro IN ('FR', 'NR') AND TRIM(t.spt_pariva) = '') OR (t.spt_quadro = 'TU' AND TRIM(t.spt_cognome) = '') OR " &
            "(t.spt_quadro IN ('BL', 'FN', 'SE') AND TRIM(t.spt_cognome) = '' AND TRIM(t.spt_ragsoc) = '')) ORDER BY t.spt_quadro, t.spt_idencf", Ditta, lIdelab)
        If dt.Rows.Count = 0 Then Return True
        strNomeFileLOG = Path.Combine(Path.GetDirectoryName(oApp.ErrorLogFile), "Spesometro_" & Ditta & "_" & lIdelab & "_PreScritturaFile.log")
        File.WriteAllLines(strNomeFileLOG, dt.Rows.Cast(Of DataRow).Select(Function(r) "Quadro " & NTSCStr(r("spt_quadro")) & " - Conto C/F " & NTSCStr(r("spt_idencf")) & ": manca " & NTSCStr(r("xx_manca"))))
        Return False
    End Function

    ''' <summary>Keeps in the run header of lIdelab the data of FRMEFDATI: VAT number and fiscal code of the taxpayer, signer's role, commitment, CAF number, intermediary and commitment date.</summary>
    Public Function SalvaSptestateGeneraFile() As Boolean
        Try
            Db.Execute("UPDATE spelab SET spt_pariva = @p2, spt_codfis = @p3, spt_codcarrappr = @p4, spt_impegno = @p5, spt_numcaf = @p6, spt_cfinterm = @p7, spt_datimpegno = @p8 " &
                       "WHERE codditt = @p0 AND spt_idelab = @p1", Ditta, lIdelab, strDatiB27.Trim, strDatiB2.Trim, NTSCInt(strDatiB42), nDatiB54, NTSCInt(strDatiB53), strDatiB52.Trim,
                       If(strDatiB56.Trim = "", Nothing, CObj(NTSCDate(strDatiB56))))
            Return True
        Catch ex As Exception
            GestError(ex, Nothing, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The rows of run lIdelab to write, section after section: format A gives one aggregated row per counterparty
    ''' (and BL type) and one TU row that stands for the analytic ones; format B gives the document rows and one BL
    ''' row that stands for the aggregated ones. False when there is none.
    ''' </summary>
    Public Function RitornaRigheGenFile(ByRef dttOut As DataTable) As Boolean
        Dim bFormatoA As Boolean = NTSCStr(Db.ExecuteScalar("SELECT spt_formato FROM spelab WHERE codditt = @p0 AND spt_idelab = @p1", Ditta, lIdelab)) <> "B"
        dttOut = TabellaRigheFile()
        For Each strQ As String In strQuadriFile
            If strQ = If(bFormatoA, "TU", "BL") Then
                AccodaRighe(dttOut, RigheQuadro(strQ, False), 1)
            Else
                AccodaRighe(dttOut, RigheQuadro(strQ, bFormatoA), Integer.MaxValue)
            End If
        Next
        Return dttOut.Rows.Count > 0
    End Function

    ''' <summary>The BL rows of run lIdelab summed per counterparty and operation type, credit notes in the variation amounts.</summary>
    Public Function RitornaRigheBLAggregate(ByRef dttOut As DataTable) As Boolean
        dttOut = TabellaRigheFile()
        AccodaRighe(dttOut, RigheQuadro("BL", True), Integer.MaxValue)
        Return dttOut.Rows.Count > 0
    End Function

    ''' <summary>The TU document rows of run lIdelab.</summary>
    Public Function RitornaRigheTUAnalitiche(ByRef dttOut As DataTable) As Boolean
        dttOut = TabellaRigheFile()
        AccodaRighe(dttOut, RigheQuadro("TU", False), Integer.MaxValue)
        Return dttOut.Rows.Count > 0
    End Function

    ''' <summary>Empty table of the rows to write: the sprighe columns, the counterparty's personal data and operation counts.</summary>
    Private Function TabellaRigheFile() As DataTable
        Return Db.OpenRecordset("SELECT r.*, " & strAnagraficaRighe & ", t.spt_opattive AS sp_opattive, t.spt_oppassive AS sp_oppassive" & strJoinTestate & "WHERE 0")
    End Function

    ''' <summary>The rows of a section: each document row, or their sums per counterparty and BL type (the counts add the manual ones).</summary>
    Private Function RigheQuadro(ByVal strQ As String, ByVal bAggregate As Boolean) As DataTable
        Dim strSql As String
        If bAggregate Then
            Dim strImporti As New List(Of String)
            For Each c As String In {"imponibatt", "impostaatt", "imponibpass", "impostapass"}
                strImporti.Add("TOTAL(CASE WHEN r.sp_tipdoc = 'N' THEN 0 ELSE r.sp_" & c & " END) AS sp_" & c)
            Next
            For Each c As String() In {New String() {"imponibvaratt", "imponibatt"}, New String() {"impvaratt", "impostaatt"}, New String() {"imponibvarpass", "imponibpass"}, New String() {"impvarpass", "impostapass"}}
                strImporti.Add("TOTAL(r.sp_" & c(0) & " + CASE WHEN r.sp_tipdoc = 'N' THEN r.sp_" & c(1) & " ELSE 0 END) AS sp_" & c(0))
            Next
            For Each c As String In {"ivanonespatt", "impserv", "ivanonesppass"}
                strImporti.Add("TOTAL(r.sp_" & c & ") AS sp_" & c)
            Next
            strSql = "SELECT r.sp_quadro, r.sp_idencf, r.sp_tipopbl, t.spt_conto AS sp_conto, t.spt_pariva AS sp_pariva, t.spt_codfis AS sp_codfis, MIN(r.sp_riepilogativo) AS sp_riepilogativo, " &
                "MAX(r.sp_nolleas) AS sp_nolleas, " & strAnagraficaRighe & ", t.spt_opattive + TOTAL(r.sp_opattiveman) AS sp_opattive, t.spt_oppassive + TOTAL(r.sp_oppassiveman) AS sp_oppassive, " &
                String.Join(", ", strImporti) & strJoinTestate & "WHERE r.codditt = @p0 AND r.sp_idelab = @p1 AND r.sp_quadro = @p2 GROUP BY r.sp_idencf, r.sp_tipopbl ORDER BY r.sp_idencf, r.sp_tipopbl"
        Else
            strSql = "SELECT r.*, " & strAnagraficaRighe & ", t.spt_opattive AS sp_opattive, t.spt_oppassive AS sp_oppassive" & strJoinTestate &
                "WHERE r.codditt = @p0 AND r.sp_idelab = @p1 AND r.sp_quadro = @p2 ORDER BY r.sp_idencf, r.sp_progr"
        End If
        Dim dt As DataTable = Db.OpenRecordset(strSql, Ditta, lIdelab, strQ)
        If Not bAggregate Then
            '**** Un documento ha un solo importo e una sola imposta: li scrive sp_imponibatt/sp_impostaatt, in qualunque colonna la riga li tenga
            For Each r As DataRow In dt.Rows
                r("sp_imponibatt") = {"imponibatt", "imponibpass", "imponibvaratt", "imponibvarpass", "ivanonespatt", "ivanonesppass"}.Sum(Function(c) NTSCDec(r("sp_" & c)))
                r("sp_impostaatt") = {"impostaatt", "impostapass", "impvaratt", "impvarpass"}.Sum(Function(c) NTSCDec(r("sp_" & c)))
            Next
        End If
        Return dt
    End Function

    ''' <summary>Appends up to nMax rows of dtt to dttOut, column by name (the sums come as real numbers).</summary>
    Private Shared Sub AccodaRighe(ByVal dttOut As DataTable, ByVal dtt As DataTable, ByVal nMax As Integer)
        For Each r As DataRow In dtt.Rows.Cast(Of DataRow).Take(nMax)
            Dim dtrNuova As DataRow = dttOut.NewRow
            For Each c As DataColumn In dtt.Columns
                dtrNuova(c.ColumnName) = r(c)
            Next
            dttOut.Rows.Add(dtrNuova)
        Next
        dttOut.AcceptChanges()
    End Sub

    ''' <summary>Saves the run header of the cancellation run lNuspIdelab (type A, no sections).</summary>
    Public Sub SalvaSPTESTATE_Annullamento()
        Db.Execute("INSERT OR REPLACE INTO spelab (codditt, spt_idelab, spt_dataelab, spt_descriz, spt_anno, spt_mese, spt_tipocom, spt_protcom, spt_protdoc, spt_formato) " &
                   "VALUES (@p0, @p1, @p2, @p3, @p4, @p5, 'A', @p6, @p7, @p8)", Ditta, lNuspIdelab, Today, strNuspDescriz, nNuspAnno, nNuspMeseAnnullamento,
                   strNuspProtcom, lNuspProtdoc, If(strNuspFormato = "", "A", strNuspFormato))
    End Sub

    ''' <summary>Removes the cancellation run header saved by SalvaSPTESTATE_Annullamento.</summary>
    Public Sub CancellaSPTESTATE_Annullamento()
        Db.Execute("DELETE FROM spelab WHERE codditt = @p0 AND spt_idelab = @p1 AND spt_tipocom = 'A'", Ditta, lNuspIdelab)
    End Sub

    '**** Campi del record B stampati nel frontespizio: descrizione, posizione, lunghezza
    Private Shared ReadOnly objCampiB As Object()() = {
        New Object() {"Codice fiscale del soggetto obbligato", 2, 16}, New Object() {"Tipo comunicazione (100 ordinaria, 010 sostitutiva, 001 annullamento)", 90, 3},
        New Object() {"Protocollo da sostituire/annullare", 93, 17}, New Object() {"Protocollo documento", 110, 6}, New Object() {"Modello (10 aggregato, 01 analitico)", 116, 2},
        New Object() {"Quadri compilati (FA SA BL FE FR NE NR DF FN SE TU)", 118, 11}, New Object() {"Partita IVA", 130, 11}, New Object() {"Codice attivita'", 141, 6},
        New Object() {"Telefono", 147, 12}, New Object() {"Fax", 159, 12}, New Object() {"E-mail", 171, 50}, New Object() {"Cognome", 221, 24}, New Object() {"Nome", 245, 20},
        New Object() {"Sesso", 265, 1}, New Object() {"Data di nascita", 266, 8}, New Object() {"Comune o stato estero di nascita", 274, 40}, New Object() {"Provincia di nascita", 314, 2},
        New Object() {"Denominazione", 316, 60}, New Object() {"Anno di riferimento", 376, 4}, New Object() {"Periodo", 380, 2},
        New Object() {"Codice fiscale del soggetto tenuto alla comunicazione", 382, 16}, New Object() {"Codice carica", 398, 2}, New Object() {"Data inizio procedura", 400, 8},
        New Object() {"Data fine procedura", 408, 8}, New Object() {"Cognome", 416, 24}, New Object() {"Nome", 440, 20}, New Object() {"Sesso", 460, 1},
        New Object() {"Data di nascita", 461, 8}, New Object() {"Comune o stato estero di nascita", 469, 40}, New Object() {"Provincia di nascita", 509, 2},
        New Object() {"Denominazione", 511, 60}, New Object() {"Codice fiscale dell'intermediario", 571, 16}, New Object() {"Numero iscrizione albo C.A.F.", 587, 5},
        New Object() {"Impegno a trasmettere (1 contribuente, 2 intermediario)", 592, 1}, New Object() {"Data dell'impegno", 594, 8}}

    ''' <summary>
    ''' Prints into one PDF, beside the first file, the frontispiece of the files of dttFiles (records A and B) and, with
    ''' bStampaQuadri, every element of their C and D records; strNamePathFilePDF is its path.
    ''' </summary>
    Public Sub GeneraPdf(ByVal dttFiles As DataTable, ByVal bStampaQuadri As Boolean)
        Dim strRighe As New List(Of String)
        Try
            strNamePathFilePDF = ""
            If dttFiles.Rows.Count = 0 Then Exit Sub
            For Each f As DataRow In dttFiles.Rows
                strRighe.Add("COMUNICAZIONE POLIVALENTE - FILE " & Path.GetFileName(NTSCStr(f("NomeFile"))))
                For Each l As String In File.ReadAllLines(NTSCStr(f("NomeFile")))
                    Select Case Left(l, 1)
                        Case "A"
                            strRighe.Add("Record A - fornitura " & Mid(l, 16, 5) & ", tipo fornitore " & Mid(l, 21, 2) & ", codice fiscale del fornitore " & Mid(l, 23, 16).Trim)
                        Case "B"
                            strRighe.Add("Record B - frontespizio")
                            For Each c As Object() In objCampiB
                                If Mid(l, CInt(c(1)), CInt(c(2))).Trim <> "" Then strRighe.Add("   " & CStr(c(0)) & ": " & Mid(l, CInt(c(1)), CInt(c(2))).Trim)
                            Next
                        Case "C", "D"
                            If bStampaQuadri Then
                                strRighe.Add("Record " & Left(l, 1) & " - modulo " & NTSCInt(Mid(l, 18, 8)))
                                '**** elementi da 24 caratteri: quadro, modulo, campo (8) e valore (16)
                                For nPos As Integer = 90 To 1874 Step 24
                                    If Mid(l, nPos, 8).Trim = "" Then Exit For
                                    strRighe.Add("   Quadro " & Mid(l, nPos, 2) & " modulo " & Mid(l, nPos + 2, 3) & " campo " & Mid(l, nPos + 5, 3) & ": " & Mid(l, nPos + 8, 16).Trim)
                                Next
                            End If
                    End Select
                Next
            Next
            Dim strFile As String = NTSCStr(dttFiles.Rows(0)("NomeFile"))
            strFile = Path.Combine(Path.GetDirectoryName(strFile), Path.GetFileNameWithoutExtension(strFile) & ".pdf")
            Using pdf As New PdfDocumentBuilder
                Dim font As PdfDocumentBuilder.AddedFont = pdf.AddStandard14Font(UglyToad.PdfPig.Fonts.Standard14Fonts.Standard14Font.Helvetica)
                Dim pagina As PdfPageBuilder = Nothing
                Dim y As Double = 0
                For Each s As String In strRighe
                    If pagina Is Nothing OrElse y < 40 Then
                        pagina = pdf.AddPage(UglyToad.PdfPig.Content.PageSize.A4)
                        y = 800
                    End If
                    '**** i font standard scrivono solo i caratteri ASCII stampabili
                    pagina.AddText(New String(s.Select(Function(ch) If(ch >= " "c AndAlso ch <= "~"c, ch, "?"c)).ToArray), 9, New PdfPoint(40, y), font)
                    y -= 12
                Next
                File.WriteAllBytes(strFile, pdf.Build())
            End Using
            strNamePathFilePDF = strFile
        Catch ex As Exception
            GestError(ex, Nothing, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

End Class

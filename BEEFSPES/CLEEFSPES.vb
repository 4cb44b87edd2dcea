''' <summary>
''' Business entity of the spesometro. A run ("elaborazione") is kept in memory as the run header
''' (dttTestata, one row), the counterparty headers (dsShared table SPTESTATE) and the document
''' rows (dsShared table SPRIGHE); in the database as tables spelab, sptestate and sprighe.
''' </summary>
Partial Public Class CLEEFSPES
    Inherits CLE__BASE

    '---- module flags and company
    Public bModuloANG As Boolean
    Public bModuloBL As Boolean
    Public bModuloSP As Boolean
    Public bNew As Boolean
    ''' <summary>
    ''' Read by DatiAnagrafici: when set, ANASTO versions override the ANAGRA data.
    ''' </summary>
    Public bAggiornaDaANASTO As Boolean
    ''' <summary>
    ''' Set by RigheSalva from the sp_riepilogativo flag of the row it saved.
    ''' </summary>
    Public bAggiornaRiepilogativo As Boolean
    ''' <summary>Zero-amount rows count in the operation counts of the headers.</summary>
    Public bConsRigheAZero As Boolean
    Public strPartitaIvaAzienda As String = ""
    Public strCodiceFiscaleAzienda As String = ""

    '---- current run
    Public lIdelab As Integer
    ''' <summary>
    ''' The section that TestateSalva gives to a new header.
    ''' </summary>
    Public strQuadro As String = ""
    Public strFormato As String = ""
    ''' <summary>
    ''' Holds the single spelab row of the open run. After Init it has the spelab columns and no
    ''' rows.
    ''' </summary>
    Public dttTestata As New DataTable
    Public nTotaleFilesGenerati As Integer
    Public strNomeFileLOG As String = ""
    Public strNamePathFilePDF As String = ""
    Public strMessageNumerazione As String = ""

    '---- FRMEFNUSP (new run)
    Public bNuspAnnullato As Boolean
    Public lNuspIdelab As Integer
    Public strNuspDescriz As String = ""
    Public nNuspAnno As Integer
    Public nNuspMeseBL As Integer
    Public nNuspMeseSE As Integer
    Public nNuspMeseAnnullamento As Integer
    Public strNuspTipocom As String = ""
    Public strNuspProtcom As String = ""
    Public lNuspProtdoc As Integer
    Public bNuspSpesometro As Boolean
    Public bNuspTurismo As Boolean
    Public strNuspFormato As String = ""
    Public bNuspBlackList As Boolean
    Public bNuspAcquistiRSM As Boolean
    Public bNuspArrotondamentoDifetto As Boolean
    Public nNuspUsa As Integer
    Public bNuspVenditeRSM As Boolean

    '---- FRMEFSESP (search), FRMEFAPSP (open), FRMEFDUPL (duplicate)
    Public bSespAnnullato As Boolean
    Public lSespIdelab As Integer
    Public bApspAnnullato As Boolean
    Public lApspIdelab As Integer
    Public bDuplAnnullato As Boolean
    Public lDuplIdelabIn As Integer
    Public lDuplIdelabOu As Integer
    Public strDuplDescriz As String = ""
    Public strDuplTipocom As String = ""
    Public strDuplProtcom As String = ""
    Public lDuplProtdoc As Integer

    '---- FRMEFINQU (insert section), FRMEFPICF (search), FRMEFREES (excluded registrations)
    Public bInquAnnullato As Boolean
    Public bInquNoUlterioriQuadri As Boolean
    ''' <summary>
    ''' The section that AggiungiQuadro gives to the header it adds.
    ''' </summary>
    Public strInquQuadro As String = ""
    Public bPicfAnnullato As Boolean
    Public strPiCfOut As String = ""
    Public nPiCfTipoRicerca As Integer
    Public nReesAnno As Integer

    '---- FRMEFDATI (records A and B of the telematic file)
    Public bDatiAnnullato As Boolean
    Public strDatiB2 As String = ""
    Public strDatiB27 As String = ""
    Public strDatiB28 As String = ""
    Public strDatiB29 As String = ""
    Public strDatiB30 As String = ""
    Public strDatiB31 As String = ""
    Public nDatiA4 As Integer
    Public strDatiB32 As String = ""
    Public strDatiB33 As String = ""
    Public nDatiB34 As Integer
    Public strDatiB35 As String = ""
    Public strDatiB36 As String = ""
    Public strDatiB37 As String = ""
    Public strDatiB38 As String = ""
    Public bDatiSelTab As Boolean
    Public bDatiPersonaFisica As Boolean
    Public strDatiB41 As String = ""
    Public strDatiB42 As String = ""
    Public strDatiB43 As String = ""
    Public strDatiB44 As String = ""
    Public strDatiB45 As String = ""
    Public strDatiB46 As String = ""
    Public nDatiB47 As Integer
    Public strDatiB48 As String = ""
    Public strDatiB49 As String = ""
    Public strDatiB50 As String = ""
    Public strDatiB51 As String = ""
    Public strDatiB52 As String = ""
    Public strDatiB53 As String = ""
    Public nDatiB54 As Integer
    Public strDatiB56 As String = ""
    Public strDatiPath As String = ""
    Public bDatiInviaEmail As Boolean
    Public bDatiZipFile As Boolean
    Public strDatiEmail1 As String = ""
    Public strDatiEmail2 As String = ""
    Public bDatiStampaModello As Boolean
    Public bDatiStampaQuadri As Boolean

    ''' <summary>
    ''' The application's connection, cast once here for the queries, executions and transactions of
    ''' this class.
    ''' </summary>
    Protected ReadOnly Property Db As CLDB__APP.CLA__DBAS
        Get
            Return CType(oApp.Db, CLDB__APP.CLA__DBAS)
        End Get
    End Property

    ''' <summary>
    ''' The company code bound as codditt in the queries of the open run.
    ''' </summary>
    Protected ReadOnly Property Ditta As String
        Get
            Return oApp.Ditta
        End Get
    End Property

    Public Overrides Function Init(ByRef App As CLE__APP, ByRef oScript As Object, ByRef oCleComm As Object, ByVal strTabella As String, ByVal bRemoting As Boolean, ByVal strRemoteServer As String, ByVal strRemotePort As String) As Boolean
        ' When the base initialisation fails, the tables are not prepared and False goes back to
        ' the caller.
        If Not MyBase.Init(App, oScript, oCleComm, strTabella, bRemoting, strRemoteServer, strRemotePort) Then Return False
        ' WHERE 0 returns no rows, so dttTestata gets the spelab columns and stays empty until a
        ' run is opened or built.
        dttTestata = Db.OpenRecordset("SELECT * FROM spelab WHERE 0")
        NuoveTabelle()
        Return True
    End Function

#Region " The run in memory "
    ''' <summary>Empties dsShared: SPTESTATE and SPRIGHE with the database columns and the display ones.</summary>
    Protected Sub NuoveTabelle()
        dsShared.Tables.Clear()
        ' The empty literals create the display columns that ApriElaborazione fills through its
        ' joins. This way the grids see the same columns whether or not a run was loaded.
        Dim dtT As DataTable = Db.OpenRecordset("SELECT t.*, '' AS xx_conto, '' AS xx_desstat FROM sptestate t WHERE 0")
        Dim dtR As DataTable = Db.OpenRecordset("SELECT r.*, '' AS xx_descr1 FROM sprighe r WHERE 0")
        AggiungiTabelle(dtT, dtR)
    End Sub

    ''' <summary>Puts the two tables into dsShared as SPTESTATE and SPRIGHE, with the defaults of the database columns.</summary>
    Private Sub AggiungiTabelle(ByVal dtT As DataTable, ByVal dtR As DataTable)
        ' Each triple holds the table, its name in dsShared and the database table whose schema
        ' supplies the defaults.
        For Each t As Object() In New Object() {New Object() {dtT, "SPTESTATE", "sptestate"}, New Object() {dtR, "SPRIGHE", "sprighe"}}
            Dim dt As DataTable = CType(t(0), DataTable)
            dt.TableName = CStr(t(1))
            For Each c As DataRow In Db.OpenRecordset("PRAGMA table_info(" & CStr(t(2)) & ")").Rows
                ' Columns without a default, and columns missing from the in-memory table, are
                ' skipped.
                If Not IsDBNull(c("dflt_value")) AndAlso dt.Columns.Contains(NTSCStr(c("name"))) Then
                    dt.Columns(NTSCStr(c("name"))).DefaultValue = NTSCStr(c("dflt_value")).Trim("'"c)
                End If
            Next
            ' The xx_ columns are not in the database schema, so they get an empty default here.
            ' New rows then show blanks rather than DBNull.
            For Each col As String In New String() {"xx_conto", "xx_desstat", "xx_descr1"}
                If dt.Columns.Contains(col) Then dt.Columns(col).DefaultValue = ""
            Next
            dsShared.Tables.Add(dt)
        Next
    End Sub

    ''' <summary>Closes the run in memory without saving it.</summary>
    Public Sub ChiudiElaborazione()
        ' Restores empty SPTESTATE and SPRIGHE, dropping headers and rows without writing them.
        NuoveTabelle()
        dttTestata.Rows.Clear()
        ' Clear removes the rows outright, and AcceptChanges leaves the table with no pending
        ' changes. lIdelab keeps its value.
        dttTestata.AcceptChanges()
    End Sub

    ''' <summary>The key of a counterparty inside a section: its VAT number, else its fiscal code, else its account.</summary>
    Public Shared Function IdentificativoCF(ByVal strPariva As String, ByVal strCodfis As String, ByVal nConto As Integer) As String
        ' A VAT number that is not blank wins and is only trimmed. A fiscal code is also
        ' upper-cased, so " abc123 " gives ABC123. With both blank, account 1001 gives C1001.
        ' TestateSalva, AggiungiQuadro and ImportDatiTscaden all build their keys here.
        If NTSCStr(strPariva).Trim <> "" Then Return NTSCStr(strPariva).Trim
        If NTSCStr(strCodfis).Trim <> "" Then Return NTSCStr(strCodfis).Trim.ToUpper
        Return "C" & nConto.ToString
    End Function

    ''' <summary>The amount columns of headers (spt_ + name) and rows (sp_ + name).</summary>
    Protected Shared ReadOnly importi As String() = {"imponibatt", "impostaatt", "ivanonespatt", "impserv", "imponibvaratt", "impvaratt", "imponibpass", "impostapass", "ivanonesppass", "imponibvarpass", "impvarpass"}

    ''' <summary>The registry of the company's accounts: ANAGRA or, with bAggiornaDaANASTO, the version of ANASTO in force at the end of the year.</summary>
    Protected Function DatiAnagrafici(ByVal nAnno As Integer) As Dictionary(Of Integer, DataRow)
        Dim dic As New Dictionary(Of Integer, DataRow)
        ' ANAGRA comes first, so every account of the company has an entry before ANASTO versions
        ' replace some of them.
        For Each a As DataRow In Db.OpenRecordset("SELECT * FROM anagra WHERE codditt = @p0", Ditta).Rows
            dic(NTSCInt(a("an_conto"))) = a
        Next
        ' The ANASTO cut-off is the year followed by -12-31. With rows ordered by account and
        ' start, a later version of an account overwrites an earlier one. ANASTO rows must carry
        ' the an_ column names that CompilaAnagraficaTestata reads.
        If bAggiornaDaANASTO Then
            '---- In ordine di validita': per ogni conto resta l'ultima versione iniziata entro l'anno
            For Each a As DataRow In Db.OpenRecordset("SELECT * FROM anasto WHERE codditt = @p0 AND as_datini <= @p1 ORDER BY an_conto, as_datini", Ditta, nAnno & "-12-31").Rows
                dic(NTSCInt(a("an_conto"))) = a
            Next
        End If
        Return dic
    End Function


    ''' <summary>Fills a header's registry fields from an account (a row of ANAGRA or ANASTO), with the descriptions and the PI/CF check;
    ''' with bSoloVuoti only the fields still blank.</summary>
    Protected Sub CompilaAnagraficaTestata(ByVal t As DataRow, ByVal a As DataRow, Optional ByVal bSoloVuoti As Boolean = False)
        Dim strCodfis As String = NTSCStr(a("an_codfis")).Trim.ToUpper
        ' Fiscal codes are trimmed and upper-cased as in IdentificativoCF, so the stored value and
        ' the key agree. A 16-character code leaves the company name blank, while other codes take
        ' the account description. A state or birth-state code of 0 is stored as blank.
        Dim valori As New Dictionary(Of String, Object) From {
            {"spt_tipoconto", a("an_tipo")}, {"spt_conto", NTSCInt(a("an_conto"))}, {"spt_pariva", NTSCStr(a("an_pariva")).Trim}, {"spt_codfis", strCodfis},
            {"spt_cognome", a("an_cognome")}, {"spt_nome", a("an_nome")}, {"spt_ragsoc", If(strCodfis.Length = 16, "", a("an_descr1"))},
            {"spt_datnasc", a("an_datnasc")}, {"spt_comuest", a("an_comnasc")}, {"spt_provest", a("an_prvnasc")},
            {"spt_statestnasc", If(NTSCInt(a("an_statnasc")) = 0, "", a("an_statnasc"))}, {"spt_cittest", a("an_citta")},
            {"spt_statest", If(NTSCInt(a("an_stato")) = 0, "", a("an_stato"))}, {"spt_indirest", a("an_indir")}, {"spt_idiva", a("an_idiva")},
            {"xx_conto", a("an_descr1")}, {"xx_desstat", Db.ExecuteScalar("SELECT tb_desstat FROM tabstat WHERE tb_codstat = @p0", NTSCInt(a("an_stato")))}}
        For Each v As KeyValuePair(Of String, Object) In valori
            ' Every value is turned into a string before it is stored. With bSoloVuoti, a field
            ' counts as empty when it is blank or "0", so an account of 0 is refilled too.
            If Not bSoloVuoti OrElse NTSCStr(t(v.Key)).Trim = "" OrElse NTSCStr(t(v.Key)) = "0" Then t(v.Key) = NTSCStr(v.Value)
        Next
        ' The check is recomputed from the fields as they end up, even when only blank ones were
        ' filled.
        t("spt_picfok") = PicfOk(t("spt_pariva"), t("spt_codfis"))
    End Sub

    ''' <summary>"S" when the VAT number or the fiscal code passes the check.</summary>
    Protected Function PicfOk(ByVal strPariva As Object, ByVal strCodfis As Object) As String
        ' N only when both checks fail.
        Return If(oApp.CheckCfpi(2, NTSCStr(strPariva)) OrElse oApp.CheckCfpi(3, NTSCStr(strCodfis)), "S", "N")
    End Function

    ''' <summary>Recomputes a header's totals and operation counts from its rows in dsShared.</summary>
    Public Sub CalcolaTotaliTestata(ByVal dtrT As DataRow)
        Dim nAtt As Integer = 0, nPass As Integer = 0
        For Each c As String In importi
            ' Totals start at zero, so a header whose rows were all removed ends with zero totals
            ' and zero counts.
            dtrT("spt_" & c) = 0D
        Next
        For Each r As DataRow In dsShared.Tables("SPRIGHE").Select("sp_quadro = " & CStrSQL(dtrT("spt_quadro")) & " AND sp_idencf = " & CStrSQL(dtrT("spt_idencf")))
            ' dAtt and dPass measure one row's amounts on each side, only to decide whether the
            ' row counts as an operation.
            Dim dAtt As Decimal = 0, dPass As Decimal = 0
            For Each c As String In importi
                ' The header totals keep the signs of the rows.
                dtrT("spt_" & c) = NTSCDec(dtrT("spt_" & c)) + NTSCDec(r("sp_" & c))
                ' Columns ending in att, plus impserv, make the active side; the other five make
                ' the passive side. Absolute values stop opposite amounts from cancelling:
                ' imponibatt 100 with impvaratt -100 gives dAtt 200, so the row counts as an
                ' operation.
                If c.EndsWith("att") OrElse c = "impserv" Then dAtt += Math.Abs(NTSCDec(r("sp_" & c))) Else dPass += Math.Abs(NTSCDec(r("sp_" & c)))
            Next
            ' A row is active unless its movement type is A. It is counted only on that side,
            ' judged by that side's amounts. bConsRigheAZero counts it even when those amounts are
            ' all zero.
            Dim bAtt As Boolean = (NTSCStr(r("sp_tipmov")) <> "A")
            If bAtt AndAlso (dAtt <> 0 OrElse bConsRigheAZero) Then nAtt += 1
            If Not bAtt AndAlso (dPass <> 0 OrElse bConsRigheAZero) Then nPass += 1
        Next
        dtrT("spt_opattive") = nAtt
        dtrT("spt_oppassive") = nPass
    End Sub

    ''' <summary>Writes the run in memory to the database, replacing what it held for run lIdelab.</summary>
    Public Function SalvaElaborazione() As Boolean
        Try
            '---- Le variazioni delle note di credito aggregate (FA, SA, BL) vanno dalla parte del loro movimento (GeneraFileCheckNoteCred)
            For Each r As DataRow In dsShared.Tables("SPRIGHE").Select("sp_tipdoc = 'N' AND sp_quadro IN ('FA', 'SA', 'BL')")
                ' strLato is the side of the movement (pass for type A), and strAltro is the other
                ' side.
                Dim strLato As String = If(NTSCStr(r("sp_tipmov")) = "A", "pass", "att"), strAltro As String = If(strLato = "att", "pass", "att")
                ' Rows whose variations already sit on their own side are skipped, so only moved
                ' rows trigger a header recomputation.
                If NTSCDec(r("sp_imponibvar" & strAltro)) = 0 AndAlso NTSCDec(r("sp_impvar" & strAltro)) = 0 Then Continue For
                For Each c As String In {"sp_imponibvar", "sp_impvar"}
                    ' Example: a type A note with imponibvaratt 50 and impvaratt 11 ends with
                    ' imponibvarpass and impvarpass raised by 50 and 11, and both att columns at
                    ' 0.
                    r(c & strLato) = NTSCDec(r(c & strLato)) + NTSCDec(r(c & strAltro))
                    r(c & strAltro) = 0D
                Next
                For Each t As DataRow In dsShared.Tables("SPTESTATE").Select("spt_quadro = " & CStrSQL(r("sp_quadro")) & " AND spt_idencf = " & CStrSQL(r("sp_idencf")))
                    ' The header is recomputed because its totals and counts depend on the moved
                    ' amounts.
                    CalcolaTotaliTestata(t)
                Next
            Next
            ' The moves above change only memory, and they stay even if the transaction below is
            ' rolled back.
            Db.BeginTrans()
            ' A run header row must exist. It is stamped with the current company and run so the
            ' saved row matches lIdelab.
            Dim dtrE As DataRow = dttTestata.Rows(0)
            dtrE("codditt") = Ditta
            dtrE("spt_idelab") = lIdelab
            ' Deleting and then inserting replaces the whole run, so headers and rows removed from
            ' dsShared also disappear from the database.
            Db.Execute("DELETE FROM spelab WHERE codditt = @p0 AND spt_idelab = @p1", Ditta, lIdelab)
            Db.Execute("DELETE FROM sptestate WHERE codditt = @p0 AND spt_idelab = @p1", Ditta, lIdelab)
            Db.Execute("DELETE FROM sprighe WHERE codditt = @p0 AND sp_idelab = @p1", Ditta, lIdelab)
            ' Nothing means no column takes lIdelab inside Inserisci; the run number of spelab was
            ' set on the row above.
            Inserisci("spelab", dtrE, Nothing)
            For Each r As DataRow In dsShared.Tables("SPTESTATE").Rows
                ' Inserisci supplies codditt and the run number, so rows built in memory need not
                ' carry them.
                If r.RowState <> DataRowState.Deleted Then Inserisci("sptestate", r, "spt_idelab")
            Next
            For Each r As DataRow In dsShared.Tables("SPRIGHE").Rows
                If r.RowState <> DataRowState.Deleted Then Inserisci("sprighe", r, "sp_idelab")
            Next
            Db.CommitTrans()
            Return True
        Catch ex As Exception
            ' An error in any delete or insert undoes all of them, leaving the run in the database
            ' as it was.
            Db.RollbackTrans()
            GestError(ex, Nothing, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

    ''' <summary>Inserts a row into a table of the module: the columns the two share, plus the company and the run.</summary>
    Private Sub Inserisci(ByVal strTabella As String, ByVal r As DataRow, ByVal strColIdelab As String)
        Dim colonne As New List(Of String), valori As New List(Of Object)
        ' WHERE 0 reads only the table's columns, which decide which values are written and in
        ' what order.
        For Each c As DataColumn In Db.OpenRecordset("SELECT * FROM " & strTabella & " WHERE 0").Columns
            If c.ColumnName = "codditt" Then
                valori.Add(Ditta)
            ElseIf c.ColumnName = strColIdelab Then
                valori.Add(lIdelab)
            ElseIf r.Table.Columns.Contains(c.ColumnName) Then
                valori.Add(r(c.ColumnName))
            Else
                ' Continue For also skips the column name, which keeps colonne and valori aligned.
                Continue For
            End If
            colonne.Add(c.ColumnName)
        Next
        ' Parameters are numbered in column order. Columns codditt, spt_idelab and spt_quadro give
        ' VALUES (@p0, @p1, @p2), bound to the values in the same order.
        Db.Execute("INSERT INTO " & strTabella & " (" & String.Join(", ", colonne) & ") VALUES (" & String.Join(", ", colonne.Select(Function(c, i) "@p" & i)) & ")", valori.ToArray)
    End Sub

    ''' <summary>Loads run lIdelabIn into dttTestata and dsShared; False when it does not exist.</summary>
    Public Function ApriElaborazione(ByVal lIdelabIn As Integer) As Boolean
        ' dttTestata is replaced before the check. A missing run therefore leaves it empty, while
        ' lIdelab and dsShared keep their previous content.
        dttTestata = Db.OpenRecordset("SELECT * FROM spelab WHERE codditt = @p0 AND spt_idelab = @p1", Ditta, lIdelabIn)
        If dttTestata.Rows.Count = 0 Then Return False
        lIdelab = lIdelabIn
        strFormato = NTSCStr(dttTestata.Rows(0)("spt_formato"))
        dsShared.Tables.Clear()
        ' The joins fill the display columns that NuoveTabelle creates empty. IFNULL gives blanks
        ' for accounts or states with no match.
        Dim dtT As DataTable = Db.OpenRecordset("SELECT t.*, IFNULL(a.an_descr1, '') AS xx_conto, IFNULL(s.tb_desstat, '') AS xx_desstat FROM sptestate t " &
            "LEFT JOIN anagra a ON a.codditt = t.codditt AND a.an_conto = t.spt_conto LEFT JOIN tabstat s ON s.tb_codstat = t.spt_statest " &
            "WHERE t.codditt = @p0 AND t.spt_idelab = @p1 ORDER BY t.spt_quadro, t.spt_idencf", Ditta, lIdelabIn)
        Dim dtR As DataTable = Db.OpenRecordset("SELECT r.*, IFNULL(a.an_descr1, '') AS xx_descr1 FROM sprighe r LEFT JOIN anagra a ON a.codditt = r.codditt AND a.an_conto = r.sp_conto " &
            "WHERE r.codditt = @p0 AND r.sp_idelab = @p1 ORDER BY r.sp_progr", Ditta, lIdelabIn)
        ' AggiungiTabelle names the tables and sets the column defaults, just as for an empty run.
        AggiungiTabelle(dtT, dtR)
        ' Loaded rows start as Unchanged, so later edits are the only pending changes.
        dsShared.AcceptChanges()
        Return True
    End Function

    ''' <summary>The first run number of the company above the highest in use.</summary>
    Protected Function ProssimoIdelab() As Integer
        ' IFNULL makes a company's first run number 1. With runs up to 7, the next is 8.
        Return NTSCInt(Db.ExecuteScalar("SELECT IFNULL(MAX(spt_idelab), 0) + 1 FROM spelab WHERE codditt = @p0", Ditta))
    End Function
#End Region

#Region " Old versions "
    ''' <summary>Brings the section names of runs kept by old versions (e.g. "QUADRO FA", "fa") to the codes FA...TU.</summary>
    Public Sub SistemaQuadri()
        ' The last two characters of the trimmed name are upper-cased. Under SQLite's default
        ' collation the comparison is case-sensitive, so fa is rewritten while names already in
        ' code form are left alone.
        Db.Execute("UPDATE sptestate SET spt_quadro = UPPER(SUBSTR(TRIM(spt_quadro), -2)) WHERE codditt = @p0 AND spt_quadro <> UPPER(SUBSTR(TRIM(spt_quadro), -2))", Ditta)
        Db.Execute("UPDATE sprighe SET sp_quadro = UPPER(SUBSTR(TRIM(sp_quadro), -2)) WHERE codditt = @p0 AND sp_quadro <> UPPER(SUBSTR(TRIM(sp_quadro), -2))", Ditta)
    End Sub

    ''' <summary>True when TSCADEN holds documents of old versions for the company; one xx_anno row per year.</summary>
    Public Function CheckDatiTscaden(ByVal strDitta As String, ByRef dttScadenze As DataTable) As Boolean
        ' DISTINCT leaves one sorted row per year, which ImportDatiTscaden imports one at a time.
        dttScadenze = Db.OpenRecordset("SELECT DISTINCT ts_anno AS xx_anno FROM tscaden WHERE codditt = @p0 ORDER BY ts_anno", strDitta)
        Return dttScadenze.Rows.Count > 0
    End Function

    ''' <summary>Turns the documents of each year in TSCADEN into a run (aggregated format, section FA) and removes them.</summary>
    Public Sub ImportDatiTscaden(ByVal strDitta As String)
        Dim dttAnni As DataTable = Nothing
        ' dttAnni is filled through the ByRef argument. With no years, the loop does nothing.
        CheckDatiTscaden(strDitta, dttAnni)
        For Each a As DataRow In dttAnni.Rows
            Dim nAnno As Integer = NTSCInt(a("xx_anno"))
            ' Each year is built as its own run, starting from empty tables.
            NuoveTabelle()
            dttTestata.Rows.Clear()
            ' The number is read from the database each time, so once a year is saved the next one
            ' gets a higher number.
            lIdelab = ProssimoIdelab()
            dttTestata.Rows.Add()
            With dttTestata.Rows(0)
                .Item("spt_dataelab") = Today
                .Item("spt_descriz") = "Acquisizione dalla versione precedente, anno " & nAnno
                .Item("spt_anno") = nAnno
                .Item("spt_mese") = 0
                .Item("spt_tipocom") = "O"
                .Item("spt_protcom") = "0"
                .Item("spt_protdoc") = 0
                ' Only section FA is marked as included, matching the headers and rows built
                ' below.
                For Each q As String In {"fa", "sa", "bl", "fe", "fr", "ne", "nr", "df", "fn", "se", "tu"}
                    .Item("spt_quadro" & q) = If(q = "fa", "S", "N")
                Next
                .Item("spt_formato") = "A"
                .Item("spt_arr") = "N"
                .Item("spt_opzestr") = "A"
            End With
            Dim dtT As DataTable = dsShared.Tables("SPTESTATE"), dtR As DataTable = dsShared.Tables("SPRIGHE")
            Dim nProgr As Integer = 0
            ' The LEFT JOIN keeps documents whose account is not in ANAGRA; their an_ columns are
            ' then DBNull.
            For Each s As DataRow In Db.OpenRecordset("SELECT t.ts_conto, t.ts_tipmov, t.ts_tipdoc, t.ts_datdoc, t.ts_datreg, t.ts_alfdoc, t.ts_numdoc, t.ts_imponib, t.ts_imposta, a.* FROM tscaden t LEFT JOIN anagra a ON a.codditt = t.codditt AND a.an_conto = t.ts_conto " &
                                                      "WHERE t.codditt = @p0 AND t.ts_anno = @p1 ORDER BY t.ts_numero", strDitta, nAnno).Rows
                Dim nConto As Integer = NTSCInt(s("ts_conto"))
                Dim strId As String = IdentificativoCF(NTSCStr(s("an_pariva")), NTSCStr(s("an_codfis")), nConto)
                ' Headers are matched by key alone because all of them are in FA. Later documents
                ' of the same counterparty only add rows.
                If dtT.Select("spt_idencf = " & CStrSQL(strId)).Length = 0 Then
                    Dim t As DataRow = dtT.NewRow
                    t("spt_quadro") = "FA" : t("spt_idencf") = strId : t("spt_tipopbl") = ""
                    CompilaAnagraficaTestata(t, s)
                    ' Set after CompilaAnagraficaTestata, because that method fills spt_conto from
                    ' an_conto, which is null when the account is missing from ANAGRA.
                    t("spt_conto") = nConto
                    dtT.Rows.Add(t)
                End If
                ' Progressives start at 1 in each run.
                nProgr += 1
                Dim r As DataRow = dtR.NewRow
                Dim strLato As String = If(NTSCStr(s("ts_tipmov")) = "A", "pass", "att")
                Dim bNota As Boolean = (NTSCStr(s("ts_tipdoc")) = "N")
                r("sp_progr") = nProgr : r("sp_quadro") = "FA" : r("sp_idencf") = strId : r("sp_conto") = nConto
                r("sp_pariva") = NTSCStr(s("an_pariva")) : r("sp_codfis") = NTSCStr(s("an_codfis"))
                r("sp_tipmov") = s("ts_tipmov") : r("sp_tipdoc") = s("ts_tipdoc") : r("sp_datdoc") = s("ts_datdoc") : r("sp_datreg") = s("ts_datreg")
                r("sp_alfdoc") = s("ts_alfdoc") : r("sp_numdoc") = s("ts_numdoc")
                ' The side comes from the movement type, and credit notes go into the variation
                ' columns. A type A note with imponib 100 sets sp_imponibvarpass to 100, while a
                ' non-note of another type sets sp_imponibatt.
                r("sp_" & If(bNota, "imponibvar", "imponib") & strLato) = NTSCDec(s("ts_imponib"))
                r("sp_" & If(bNota, "impvar", "imposta") & strLato) = NTSCDec(s("ts_imposta"))
                r("sp_riepilogativo") = "N" : r("sp_insmanuale") = "N" : r("sp_ftfg") = "N" : r("sp_nolleas") = " "
                r("sp_picfok") = "S"
                dtR.Rows.Add(r)
            Next
            For Each t As DataRow In dtT.Rows
                ' Totals and counts are computed once all of the year's rows are in.
                CalcolaTotaliTestata(t)
            Next
            ' A year's TSCADEN documents are removed only when its run was written, so a failed
            ' year stays for another attempt.
            If SalvaElaborazione() Then Db.Execute("DELETE FROM tscaden WHERE codditt = @p0 AND ts_anno = @p1", strDitta, nAnno)
        Next
        NuoveTabelle()
        dttTestata.Rows.Clear()
        lIdelab = 0
    End Sub
#End Region

End Class

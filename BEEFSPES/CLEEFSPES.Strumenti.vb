Partial Public Class CLEEFSPES

    ''' <summary>Rewrites the registry data of every header of saved run lIdelab from ANAGRA (from the history ANASTO when bAggiornaDaANASTO), and saves it.</summary>
    Public Sub AggiornaAnagrafiche()
        ' Everything works on the run loaded in memory, so whatever run was open before is
        ' replaced by lIdelab. When lIdelab is not found, nothing is saved.
        Try
            If Not ApriElaborazione(lIdelab) Then Exit Sub
            ' The run's year sets the cut-off for the ANASTO versions. Rows(0) exists because
            ' ApriElaborazione returns True only after finding the run.
            Dim dicConti As Dictionary(Of Integer, DataRow) = DatiAnagrafici(NTSCInt(dttTestata.Rows(0)("spt_anno")))
            For Each t As DataRow In dsShared.Tables("SPTESTATE").Rows
                ' Headers whose account is no longer in the registry keep the data they had.
                If Not dicConti.ContainsKey(NTSCInt(t("spt_conto"))) Then Continue For
                ' bSoloVuoti is left False, so every registry field is overwritten. spt_idencf is
                ' not among those fields, so the key used below still matches the header's rows.
                CompilaAnagraficaTestata(t, dicConti(NTSCInt(t("spt_conto"))))
                For Each r As DataRow In dsShared.Tables("SPRIGHE").Select("sp_quadro = " & CStrSQL(t("spt_quadro")) & " AND sp_idencf = " & CStrSQL(t("spt_idencf")))
                    ' The rows hold their own copy of the identifiers and of the check result.
                    ' They are aligned to the header so that header and rows agree once saved.
                    r("sp_pariva") = t("spt_pariva")
                    r("sp_codfis") = t("spt_codfis")
                    r("sp_picfok") = t("spt_picfok")
                Next
            Next
            ' The whole run is rewritten. SalvaElaborazione catches its own errors and returns
            ' False, so the handler below only sees failures of the loading and copying steps.
            SalvaElaborazione()
        Catch ex As Exception
            GestError(ex, Nothing, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>True when year nAnno has VAT movements that the extraction of the open run leaves out.</summary>
    Public Function CheckEsistenzaRegEscluse(ByVal nAnno As Integer) As Boolean
        ' Only the count is used, so the select list asks for just the registration number.
        Return MovimentiIva("m.mi_numreg", nAnno, UsaDellElaborazione(), False).Rows.Count > 0
    End Function

    ''' <summary>The VAT movements of year nAnno that the extraction of the open run leaves out: table moviva of dsRees.</summary>
    Public Sub GetDatiRegEscluse(ByVal nAnno As Integer, ByRef dsRees As DataSet)
        ' The xx_ aliases name the descriptions and amounts for display. IFNULL gives an empty
        ' description where a code has no match.
        Dim dt As DataTable = MovimentiIva("m.mi_datreg, m.mi_numreg, m.mi_datreg3, m.mi_tregiva, m.mi_nregiva, m.mi_numpro, m.mi_darave, m.mi_imponib AS xx_imponib, " &
            "m.mi_imposta AS xx_importo, m.mi_datdoc, m.mi_alfdoc, m.mi_numdoc, m.mi_codiva, IFNULL(ci.tb_desciva, '') AS xx_codiva, m.mi_contocf, IFNULL(an.an_descr1, '') AS xx_contocf, " &
            "m.mi_flcee, m.mi_causale, IFNULL(ca.tb_descaus, '') AS xx_causale, an.an_stato, an.an_tpsogiva, an.an_codnscol", nAnno, UsaDellElaborazione(), False)
        dt.TableName = "moviva"
        ' The caller may pass Nothing. Otherwise its DataSet is reused and emptied first, so
        ' repeated calls leave only the single moviva table.
        If dsRees Is Nothing Then dsRees = New DataSet
        dsRees.Tables.Clear()
        dsRees.Tables.Add(dt)
    End Sub

    ''' <summary>Which movements the open run took: spt_opzestr A = by VAT type (CLU__SPES.EnOpzEstr.ANNO), E = by the VAT lists flag.</summary>
    Private Function UsaDellElaborazione() As Integer
        ' With no run open (dttTestata has no rows after Init or ChiudiElaborazione), or with any
        ' value other than E, the choice falls back to ANNO.
        If dttTestata.Rows.Count > 0 AndAlso NTSCStr(dttTestata.Rows(0)("spt_opzestr")) = "E" Then Return CLU__SPES.EnOpzEstr.ELENCHI
        Return CLU__SPES.EnOpzEstr.ANNO
    End Function

    ''' <summary>The listing of saved run lIdelab: its header, its counterparty headers by section with their totals, each with its rows.</summary>
    Public Function RitornaDatiStampa(ByVal lIdelab As Integer, ByRef dsStampa As DataSet) As Boolean
        ' The aliases become the column captions of the listing. The run number is the first
        ' column, which the first relation below uses as its parent key.
        Dim dtE As DataTable = Db.OpenRecordset("SELECT spt_idelab AS [N. elaborazione], spt_descriz AS Descrizione, spt_anno AS Anno, spt_mese AS [Mese/trimestre], " &
            "spt_tipocom AS [Tipo comunicazione], spt_formato AS Formato FROM spelab WHERE codditt = @p0 AND spt_idelab = @p1", Ditta, lIdelab)
        ' For a missing run, dsStampa is left as the caller passed it.
        If dtE.Rows.Count = 0 Then Return False
        Dim dtT As DataTable = Db.OpenRecordset("SELECT t.spt_idelab, t.spt_quadro AS Quadro, t.spt_idencf, t.spt_conto AS Conto, IFNULL(a.an_descr1, '') AS Descrizione, " &
            "t.spt_pariva AS [Partita Iva], t.spt_codfis AS [Codice fiscale], t.spt_ragsoc AS [Ragione sociale], t.spt_cognome AS Cognome, t.spt_nome AS Nome, " &
            "t.spt_imponibatt AS [Imponibile att.], t.spt_impostaatt AS [Imposta att.], t.spt_ivanonespatt AS [Non esp. att.], t.spt_impserv AS [Servizi], " &
            "t.spt_imponibvaratt AS [Var. imponibile att.], t.spt_impvaratt AS [Var. imposta att.], t.spt_imponibpass AS [Imponibile pass.], t.spt_impostapass AS [Imposta pass.], " &
            "t.spt_ivanonesppass AS [Non esp. pass.], t.spt_imponibvarpass AS [Var. imponibile pass.], t.spt_impvarpass AS [Var. imposta pass.], " &
            "t.spt_opattive AS [Op. attive], t.spt_oppassive AS [Op. passive] FROM sptestate t LEFT JOIN anagra a ON a.codditt = t.codditt AND a.an_conto = t.spt_conto " &
            "WHERE t.codditt = @p0 AND t.spt_idelab = @p1 ORDER BY t.spt_quadro, t.spt_idencf", Ditta, lIdelab)
        Dim dtR As DataTable = Db.OpenRecordset("SELECT sp_quadro, sp_idencf, sp_tipmov AS [Tipo mov.], sp_tipdoc AS [Tipo doc.], sp_datreg AS [Data reg.], sp_datdoc AS [Data doc.], " &
            "sp_alfdoc AS Serie, sp_numdoc AS [N. doc.], sp_imponibatt AS [Imponibile att.], sp_impostaatt AS [Imposta att.], sp_ivanonespatt AS [Non esp. att.], sp_impserv AS [Servizi], " &
            "sp_imponibvaratt AS [Var. imponibile att.], sp_impvaratt AS [Var. imposta att.], sp_imponibpass AS [Imponibile pass.], sp_impostapass AS [Imposta pass.], " &
            "sp_ivanonesppass AS [Non esp. pass.], sp_imponibvarpass AS [Var. imponibile pass.], sp_impvarpass AS [Var. imposta pass.] " &
            "FROM sprighe WHERE codditt = @p0 AND sp_idelab = @p1 ORDER BY sp_progr", Ditta, lIdelab)
        dtE.TableName = "SPELAB"
        dtT.TableName = "SPTESTATE"
        dtR.TableName = "SPRIGHE"
        dsStampa = New DataSet
        dsStampa.Tables.AddRange(New DataTable() {dtE, dtT, dtR})
        ' Adding relations this way also adds their constraints. So the run number must be unique
        ' in SPELAB, each Quadro/spt_idencf pair must be unique among the headers, and every row
        ' must match a header, or Add throws.
        dsStampa.Relations.Add(dtE.Columns(0), dtT.Columns("spt_idelab"))
        dsStampa.Relations.Add(New DataColumn() {dtT.Columns("Quadro"), dtT.Columns("spt_idencf")}, New DataColumn() {dtR.Columns("sp_quadro"), dtR.Columns("sp_idencf")})
        For Each c As DataColumn In New DataColumn() {dtT.Columns("spt_idelab"), dtT.Columns("spt_idencf"), dtR.Columns("sp_quadro"), dtR.Columns("sp_idencf")}
            ' The key columns are kept because the relations depend on them. They are marked
            ' Hidden so they are not treated as listed data.
            c.ColumnMapping = MappingType.Hidden
        Next
        Return True
    End Function

End Class

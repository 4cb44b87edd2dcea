Partial Public Class CLEEFSPES

    Public Sub AggiornaAnagrafiche()
        Throw New NotImplementedException("issue 7")
    End Sub

    Public Function CheckEsistenzaRegEscluse(ByVal nAnno As Integer) As Boolean
        Throw New NotImplementedException("issue 7")
    End Function

    Public Sub GetDatiRegEscluse(ByVal nAnno As Integer, ByRef dsRees As DataSet)
        Throw New NotImplementedException("issue 7")
    End Sub

    ''' <summary>The listing of saved run lIdelab: its header, its counterparty headers by section with their totals, each with its rows.</summary>
    Public Function RitornaDatiStampa(ByVal lIdelab As Integer, ByRef dsStampa As DataSet) As Boolean
        Dim dtE As DataTable = Db.OpenRecordset("SELECT spt_idelab AS [N. elaborazione], spt_descriz AS Descrizione, spt_anno AS Anno, spt_mese AS [Mese/trimestre], " &
            "spt_tipocom AS [Tipo comunicazione], spt_formato AS Formato FROM spelab WHERE codditt = @p0 AND spt_idelab = @p1", Ditta, lIdelab)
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
        dsStampa.Relations.Add(dtE.Columns(0), dtT.Columns("spt_idelab"))
        dsStampa.Relations.Add(New DataColumn() {dtT.Columns("Quadro"), dtT.Columns("spt_idencf")}, New DataColumn() {dtR.Columns("sp_quadro"), dtR.Columns("sp_idencf")})
        For Each c As DataColumn In New DataColumn() {dtT.Columns("spt_idelab"), dtT.Columns("spt_idencf"), dtR.Columns("sp_quadro"), dtR.Columns("sp_idencf")}
            c.ColumnMapping = MappingType.Hidden
        Next
        Return True
    End Function

End Class

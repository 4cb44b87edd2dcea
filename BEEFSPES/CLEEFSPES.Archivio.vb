Partial Public Class CLEEFSPES

    ''' <summary>Deletes run lIdelab (run header, counterparty headers, rows) and closes it in memory.</summary>
    Public Sub CancellaElaborazione()
        Try
            Db.BeginTrans()
            Db.Execute("DELETE FROM sprighe WHERE codditt = @p0 AND sp_idelab = @p1", Ditta, lIdelab)
            Db.Execute("DELETE FROM sptestate WHERE codditt = @p0 AND spt_idelab = @p1", Ditta, lIdelab)
            Db.Execute("DELETE FROM spelab WHERE codditt = @p0 AND spt_idelab = @p1", Ditta, lIdelab)
            Db.CommitTrans()
            ChiudiElaborazione()
        Catch ex As Exception
            Db.RollbackTrans()
            GestError(ex, Nothing, "", oApp.InfoError, oApp.ErrorLogFile, True)
        End Try
    End Sub

    ''' <summary>True when the company has at least one run that can be duplicated (not a cancellation).</summary>
    Public Function ElaborazioniEsistenti() As Boolean
        Return NTSCInt(Db.ExecuteScalar("SELECT COUNT(*) FROM spelab WHERE codditt = @p0 AND spt_tipocom <> 'A'", Ditta)) > 0
    End Function

    ''' <summary>True when run lIdelab exists; its description in strDescriz.</summary>
    Public Function CheckEsistenzaDati(ByVal lIdelab As Integer, ByRef strDescriz As String) As Boolean
        Dim dt As DataTable = Nothing
        strDescriz = ""
        If Not RitornaDatiTestata(lIdelab, dt) Then Return False
        strDescriz = NTSCStr(dt.Rows(0)("spt_descriz"))
        Return True
    End Function

    ''' <summary>The run header of lIdelab in dttOut; False when the run does not exist.</summary>
    Public Function RitornaDatiTestata(ByVal lIdelab As Integer, ByRef dttOut As DataTable) As Boolean
        dttOut = Db.OpenRecordset("SELECT * FROM spelab WHERE codditt = @p0 AND spt_idelab = @p1", Ditta, lIdelab)
        Return dttOut.Rows.Count > 0
    End Function

    ''' <summary>The run headers of the company in the period (when bSelPeriodo; 0 = any) holding at least one of the ticked sections: table SPTESTATE of dsOut.</summary>
    Public Sub SelezionaDati(ByVal bSelPeriodo As Boolean, ByVal nAnno As Integer, ByVal nMese As Integer, ByVal bFA As Boolean, ByVal bSA As Boolean, ByVal bBL As Boolean, ByVal bFE As Boolean, ByVal bFR As Boolean, ByVal bNE As Boolean, ByVal bNR As Boolean, ByVal bDF As Boolean, ByVal bFN As Boolean, ByVal bSE As Boolean, ByVal bTU As Boolean, ByRef dsOut As DataSet)
        Dim lstCondizioni As New List(Of String)
        Dim bQuadri As Boolean() = {bFA, bSA, bBL, bFE, bFR, bNE, bNR, bDF, bFN, bSE, bTU}
        Dim strCodici As String() = {"fa", "sa", "bl", "fe", "fr", "ne", "nr", "df", "fn", "se", "tu"}
        For n As Integer = 0 To strCodici.Length - 1
            If bQuadri(n) Then lstCondizioni.Add("spt_quadro" & strCodici(n) & " = 'S'")
        Next
        If lstCondizioni.Count = 0 Then lstCondizioni.Add("0")
        If Not bSelPeriodo Then
            nAnno = 0
            nMese = 0
        End If
        Dim dt As DataTable = Db.OpenRecordset("SELECT spt_idelab, spt_descriz, spt_dataelab, spt_anno, spt_mese, spt_tipocom, " &
            String.Join(", ", strCodici.Select(Function(c) "spt_quadro" & c)) & " FROM spelab WHERE codditt = @p0 AND (@p1 = 0 OR spt_anno = @p1) " &
            "AND (@p2 = 0 OR spt_mese = @p2) AND (" & String.Join(" OR ", lstCondizioni) & ") ORDER BY spt_idelab", Ditta, nAnno, nMese)
        dt.TableName = "SPTESTATE"
        If dsOut Is Nothing Then dsOut = New DataSet
        dsOut.Tables.Clear()
        dsOut.Tables.Add(dt)
    End Sub

    ''' <summary>Copies run lDuplIdelabOu under the next free number with the description, type and protocols of FRMEFDUPL and today's date; lIdelab and lApspIdelab name the copy.</summary>
    Public Function DuplicaElaborazione() As Boolean
        Try
            If Not ApriElaborazione(lDuplIdelabOu) Then Return False
            lIdelab = ProssimoIdelab()
            With dttTestata.Rows(0)
                .Item("spt_descriz") = strDuplDescriz
                .Item("spt_tipocom") = strDuplTipocom
                .Item("spt_protcom") = strDuplProtcom
                .Item("spt_protdoc") = lDuplProtdoc
                .Item("spt_dataelab") = Today
            End With
            If Not SalvaElaborazione() Then Return False
            lApspIdelab = lIdelab
            ChiudiElaborazione()
            Return True
        Catch ex As Exception
            GestError(ex, Nothing, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

End Class

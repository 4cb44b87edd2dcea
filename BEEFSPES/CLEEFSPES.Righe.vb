Partial Public Class CLEEFSPES

    '**** Copie, per le griglie della maschera, delle testate di un quadro e delle righe di una testata
    Protected dsTestateQuadro As DataSet
    Protected dsRigheTestata As DataSet

    ''' <summary>The headers of a section, for the header grid: table SPTESTATE with the selection flag and the operation counts.</summary>
    Public Function CaricaTestate(ByVal strQuadro As String) As DataSet
        Dim dt As DataTable = dsShared.Tables("SPTESTATE").Clone()
        dt.Columns("spt_quadro").DefaultValue = strQuadro
        dt.Columns.Add("xxx_sel", GetType(String)).DefaultValue = "N"
        For Each strCol As String In New String() {"xx_opattive", "xx_oppassive", "xx_opattiveman", "xx_oppassiveman"}
            dt.Columns.Add(strCol, GetType(Integer)).DefaultValue = 0
        Next
        For Each r As DataRow In dsShared.Tables("SPTESTATE").Select("spt_quadro = " & CStrSQL(strQuadro), "spt_idencf")
            Dim dtrNuova As DataRow = dt.NewRow
            For Each c As DataColumn In r.Table.Columns
                dtrNuova(c.ColumnName) = r(c)
            Next
            CopiaContatori(dtrNuova)
            dt.Rows.Add(dtrNuova)
        Next
        dsTestateQuadro = New DataSet
        dsTestateQuadro.Tables.Add(dt)
        dsTestateQuadro.AcceptChanges()
        Return dsTestateQuadro
    End Function

    ''' <summary>Copies into a header row of the grid its operation counts, and the manual ones summed from its rows.</summary>
    Public Sub CopiaContatori(ByVal dtrT As DataRow)
        Dim righe As DataRow() = dsShared.Tables("SPRIGHE").Select("sp_quadro = " & CStrSQL(dtrT("spt_quadro")) & " AND sp_idencf = " & CStrSQL(dtrT("spt_idencf")))
        dtrT("xx_opattive") = NTSCInt(dtrT("spt_opattive"))
        dtrT("xx_oppassive") = NTSCInt(dtrT("spt_oppassive"))
        dtrT("xx_opattiveman") = righe.Sum(Function(r) NTSCInt(r("sp_opattiveman")))
        dtrT("xx_oppassiveman") = righe.Sum(Function(r) NTSCInt(r("sp_oppassiveman")))
    End Sub

    ''' <summary>The rows of a header, for the row grid: table SPRIGHE with the selection flag.</summary>
    Public Function CaricaRighe(ByVal strQuadro As String, ByVal strIdencf As String) As DataSet
        Dim dt As DataTable = dsShared.Tables("SPRIGHE").Clone()
        dt.Columns("sp_quadro").DefaultValue = strQuadro
        dt.Columns("sp_idencf").DefaultValue = strIdencf
        dt.Columns.Add("xx_sel", GetType(String)).DefaultValue = "N"
        For Each r As DataRow In dsShared.Tables("SPRIGHE").Select("sp_quadro = " & CStrSQL(strQuadro) & " AND sp_idencf = " & CStrSQL(strIdencf), "sp_progr")
            dt.ImportRow(r)
        Next
        For Each r As DataRow In dt.Rows
            r("xx_sel") = "N"
        Next
        dsRigheTestata = New DataSet
        dsRigheTestata.Tables.Add(dt)
        dsRigheTestata.AcceptChanges()
        Return dsRigheTestata
    End Function

    ''' <summary>True when a row of the grid's table is new, changed, or being edited with a value changed.</summary>
    Private Shared Function TabellaCambiata(ByVal ds As DataSet) As Boolean
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return False
        For Each v As DataRowView In ds.Tables(0).DefaultView
            If v.IsNew OrElse v.Row.RowState = DataRowState.Added OrElse v.Row.RowState = DataRowState.Modified Then Return True
            If v.Row.HasVersion(DataRowVersion.Proposed) Then
                For Each c As DataColumn In v.Row.Table.Columns
                    If Not Equals(v.Row(c, DataRowVersion.Proposed), v.Row(c, DataRowVersion.Current)) Then Return True
                Next
            End If
        Next
        Return False
    End Function

    Public Function TestateRecordIsChanged() As Boolean
        Return TabellaCambiata(dsTestateQuadro)
    End Function

    Public Function RigheRecordIsChanged() As Boolean
        Return TabellaCambiata(dsRigheTestata)
    End Function

    ''' <summary>The row that a binding source over the grid's table shows at a position under a filter.</summary>
    Private Shared Function RigaInPosizione(ByVal ds As DataSet, ByVal nPosition As Integer, ByVal strFilter As String) As DataRow
        If ds Is Nothing OrElse ds.Tables.Count = 0 Then Return Nothing
        Dim dv As New DataView(ds.Tables(0), strFilter, ds.Tables(0).DefaultView.Sort, DataViewRowState.CurrentRows)
        If nPosition < 0 OrElse nPosition >= dv.Count Then Return Nothing
        Return dv(nPosition).Row
    End Function

    Private Shared Sub Rimuovi(ByVal dt As DataTable, ByVal strFiltro As String)
        For Each r As DataRow In dt.Select(strFiltro)
            dt.Rows.Remove(r)
        Next
    End Sub

    Private Shared Function ChiaveTestata(ByVal strQuadro As Object, ByVal strIdencf As Object) As String
        Return "spt_quadro = " & CStrSQL(strQuadro) & " AND spt_idencf = " & CStrSQL(strIdencf)
    End Function

    ''' <summary>Fills the blank registry columns of a header row from the customer/supplier account; False when the account is not one.</summary>
    Protected Function AnagraficaConto(ByVal dtrT As DataRow, ByVal nConto As Integer) As Boolean
        Dim dt As DataTable = Db.OpenRecordset("SELECT * FROM anagra WHERE codditt = @p0 AND an_conto = @p1 AND an_tipo IN ('C', 'F')", Ditta, nConto)
        If dt.Rows.Count = 0 Then Return False
        CompilaAnagraficaTestata(dtrT, dt.Rows(0), True)
        Return True
    End Function

    ''' <summary>Recomputes from its rows the header of dsShared matching a header row of the grid, and copies its totals and counts into that row.</summary>
    Public Sub AggiornaTotaliTestata(ByVal dtrGriglia As DataRow)
        Dim testate As DataRow() = dsShared.Tables("SPTESTATE").Select(ChiaveTestata(dtrGriglia("spt_quadro"), dtrGriglia("spt_idencf")))
        If testate.Length = 0 Then Return
        Dim bInvariata As Boolean = (dtrGriglia.RowState = DataRowState.Unchanged)
        CalcolaTotaliTestata(testate(0))
        For Each c As DataColumn In testate(0).Table.Columns
            If c.ColumnName.StartsWith("spt_imp") OrElse c.ColumnName.StartsWith("spt_iva") OrElse c.ColumnName.StartsWith("spt_op") Then dtrGriglia(c.ColumnName) = testate(0)(c)
        Next
        CopiaContatori(dtrGriglia)
        If bInvariata Then dtrGriglia.AcceptChanges()
    End Sub

    ''' <summary>Undoes the edits of the header row that the grid shows at a position.</summary>
    Public Sub TestateRipristina(ByVal nPosition As Integer, ByVal strFilter As String)
        Dim r As DataRow = RigaInPosizione(dsTestateQuadro, nPosition, strFilter)
        If r IsNot Nothing Then r.RejectChanges()
    End Sub

    ''' <summary>Posts a header row of the grid into dsShared. A new one gets the section, its key, the registry data of its account
    ''' and the PI/CF check; False, with a message, when the account is not a customer/supplier or the counterparty is already in the section.</summary>
    Public Function TestateSalva(ByVal dtrTestata As DataRow) As Boolean
        Try
            Dim dtT As DataTable = dsShared.Tables("SPTESTATE")
            Dim bNuova As Boolean = (dtrTestata.RowState = DataRowState.Added)
            Dim valori As Object() = dtrTestata.ItemArray
            If bNuova Then
                If Not AnagraficaConto(dtrTestata, NTSCInt(dtrTestata("spt_conto"))) Then
                    oApp.MsgBoxInfo("Attenzione!" & vbCrLf & "Indicare il conto di un cliente o di un fornitore.")
                    Return False
                End If
                dtrTestata("spt_quadro") = strQuadro
                dtrTestata("spt_idencf") = IdentificativoCF(NTSCStr(dtrTestata("spt_pariva")), NTSCStr(dtrTestata("spt_codfis")), NTSCInt(dtrTestata("spt_conto")))
            End If
            Dim testate As DataRow() = dtT.Select(ChiaveTestata(dtrTestata("spt_quadro"), dtrTestata("spt_idencf")))
            If bNuova AndAlso testate.Length > 0 Then
                oApp.MsgBoxInfo("Attenzione!" & vbCrLf & "Il cliente/fornitore '" & NTSCStr(dtrTestata("spt_idencf")) & "' e' gia' presente nel quadro " & strQuadro & ".")
                '---- the row gets its own values back: the registry data of this account would otherwise stay once another account is chosen
                dtrTestata.ItemArray = valori
                Return False
            End If
            dtrTestata("spt_picfok") = PicfOk(dtrTestata("spt_pariva"), dtrTestata("spt_codfis"))
            Dim dtrS As DataRow = If(bNuova, dtT.NewRow, testate(0))
            For Each c As DataColumn In dtT.Columns
                dtrS(c) = dtrTestata(c.ColumnName)
            Next
            If bNuova Then dtT.Rows.Add(dtrS)
            Return True
        Catch ex As Exception
            GestError(ex, Nothing, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

    ''' <summary>Removes a header and its rows from the run.</summary>
    Public Sub TestateCancella(ByVal strQuadro As String, ByVal strIdencf As String)
        Rimuovi(dsShared.Tables("SPRIGHE"), "sp_quadro = " & CStrSQL(strQuadro) & " AND sp_idencf = " & CStrSQL(strIdencf))
        Rimuovi(dsShared.Tables("SPTESTATE"), ChiaveTestata(strQuadro, strIdencf))
    End Sub

    ''' <summary>Undoes the edits of the document row that the grid shows at a position.</summary>
    Public Sub RigheRipristina(ByVal nPosition As Integer, ByVal strFilter As String)
        Dim r As DataRow = RigaInPosizione(dsRigheTestata, nPosition, strFilter)
        If r IsNot Nothing Then r.RejectChanges()
    End Sub

    ''' <summary>Posts a document row of the grid into dsShared under its header and recomputes the header. A new row gets the next
    ''' progressive of the run, the header's key (and account, when it has none) and is marked inserted by hand.</summary>
    Public Function RigheSalva(ByVal dtrTestata As DataRow, ByVal dtrRiga As DataRow) As Boolean
        Try
            If dtrTestata Is Nothing Then
                oApp.MsgBoxInfo("Attenzione!" & vbCrLf & "Salvare prima la testata del cliente/fornitore.")
                Return False
            End If
            Dim dtR As DataTable = dsShared.Tables("SPRIGHE")
            If dtrRiga.RowState = DataRowState.Added Then
                dtrRiga("sp_progr") = NTSCInt(dtR.Compute("MAX(sp_progr)", "")) + 1
                dtrRiga("sp_insmanuale") = "S"
                dtrRiga("sp_quadro") = dtrTestata("spt_quadro")
                dtrRiga("sp_idencf") = dtrTestata("spt_idencf")
                If NTSCInt(dtrRiga("sp_conto")) = 0 Then dtrRiga("sp_conto") = dtrTestata("spt_conto")
            End If
            dtrRiga("xx_descr1") = NTSCStr(Db.ExecuteScalar("SELECT an_descr1 FROM anagra WHERE codditt = @p0 AND an_conto = @p1", Ditta, NTSCInt(dtrRiga("sp_conto"))))
            dtrRiga("sp_picfok") = PicfOk(dtrRiga("sp_pariva"), dtrRiga("sp_codfis"))
            bAggiornaRiepilogativo = (NTSCStr(dtrRiga("sp_riepilogativo")) = "S")
            Dim righe As DataRow() = dtR.Select("sp_progr = " & NTSCInt(dtrRiga("sp_progr")))
            Dim dtrS As DataRow = If(righe.Length = 0, dtR.NewRow, righe(0))
            For Each c As DataColumn In dtR.Columns
                dtrS(c) = dtrRiga(c.ColumnName)
            Next
            If righe.Length = 0 Then dtR.Rows.Add(dtrS)
            For Each t As DataRow In dsShared.Tables("SPTESTATE").Select(ChiaveTestata(dtrS("sp_quadro"), dtrS("sp_idencf")))
                CalcolaTotaliTestata(t)
            Next
            Return True
        Catch ex As Exception
            GestError(ex, Nothing, "", oApp.InfoError, oApp.ErrorLogFile, True)
            Return False
        End Try
    End Function

    Public Sub RigheCancella(ByVal nProgr As Integer)
        Rimuovi(dsShared.Tables("SPRIGHE"), "sp_progr = " & nProgr)
    End Sub

    Public Sub RigheCancellaQuadro(ByVal strQuadro As String)
        Rimuovi(dsShared.Tables("SPRIGHE"), "sp_quadro = " & CStrSQL(strQuadro))
    End Sub

    ''' <summary>Adds section strInquQuadro (chosen in FRMEFINQU) to the run, with one header for the account and its registry data.</summary>
    Public Sub AggiungiQuadro(ByVal nConto As Integer)
        Dim t As DataRow = dsShared.Tables("SPTESTATE").NewRow
        t("spt_quadro") = strInquQuadro
        t("spt_conto") = nConto
        AnagraficaConto(t, nConto)
        t("spt_idencf") = IdentificativoCF(NTSCStr(t("spt_pariva")), NTSCStr(t("spt_codfis")), nConto)
        dsShared.Tables("SPTESTATE").Rows.Add(t)
    End Sub

End Class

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
            Dim n As DataRow = dt.NewRow
            For Each c As DataColumn In r.Table.Columns
                n(c.ColumnName) = r(c)
            Next
            CopiaContatori(n)
            dt.Rows.Add(n)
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

    Public Sub TestateRipristina(ByVal nPosition As Integer, ByVal strFilter As String)
        Throw New NotImplementedException("issue 5")
    End Sub

    Public Function TestateSalva(ByVal dtrTestata As DataRow) As Boolean
        Throw New NotImplementedException("issue 5")
    End Function

    Public Sub TestateCancella(ByVal strQuadro As String, ByVal strIdencf As String)
        Throw New NotImplementedException("issue 5")
    End Sub

    Public Sub RigheRipristina(ByVal nPosition As Integer, ByVal strFilter As String)
        Throw New NotImplementedException("issue 5")
    End Sub

    Public Function RigheSalva(ByVal dtrTestata As DataRow, ByVal dtrRiga As DataRow) As Boolean
        Throw New NotImplementedException("issue 5")
    End Function

    Public Sub RigheCancella(ByVal nProgr As Integer)
        Throw New NotImplementedException("issue 5")
    End Sub

    Public Sub RigheCancellaQuadro(ByVal strQuadro As String)
        Throw New NotImplementedException("issue 5")
    End Sub

    Public Sub AggiungiQuadro(ByVal nConto As Integer)
        Throw New NotImplementedException("issue 5")
    End Sub

End Class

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

End Class

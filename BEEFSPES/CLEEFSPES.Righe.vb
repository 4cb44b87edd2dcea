Partial Public Class CLEEFSPES

    Public Function TestateRecordIsChanged() As Boolean
        Throw New NotImplementedException("issue 5")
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

    Public Function RigheRecordIsChanged() As Boolean
        Throw New NotImplementedException("issue 5")
    End Function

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

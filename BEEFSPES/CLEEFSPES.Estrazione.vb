Partial Public Class CLEEFSPES

    Public Sub AzzeraNumeratore()
        Throw New NotImplementedException("issue 3")
    End Sub

    Public Function ProponiProgressivo() As Boolean
        Throw New NotImplementedException("issue 3")
    End Function

    Public Function EstraiDati() As Boolean
        Throw New NotImplementedException("issue 3")
    End Function

    Public Function ScriviLogPostEstrazione() As Boolean
        Throw New NotImplementedException("issue 3")
    End Function

    Public Function IsAcquistiRSM() As Boolean
        Throw New NotImplementedException("issue 3")
    End Function

End Class

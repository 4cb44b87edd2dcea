Partial Public Class CLEEFSPES

    Public Sub CancellaElaborazione()
        Throw New NotImplementedException("issue 4")
    End Sub

    Public Function ElaborazioniEsistenti() As Boolean
        Throw New NotImplementedException("issue 4")
    End Function

    Public Function CheckEsistenzaDati(ByVal lIdelab As Integer, ByRef strDescriz As String) As Boolean
        Throw New NotImplementedException("issue 4")
    End Function

    Public Function RitornaDatiTestata(ByVal lIdelab As Integer, ByRef dttOut As DataTable) As Boolean
        Throw New NotImplementedException("issue 4")
    End Function

    Public Sub SelezionaDati(ByVal bSelPeriodo As Boolean, ByVal nAnno As Integer, ByVal nMese As Integer, ByVal bFA As Boolean, ByVal bSA As Boolean, ByVal bBL As Boolean, ByVal bFE As Boolean, ByVal bFR As Boolean, ByVal bNE As Boolean, ByVal bNR As Boolean, ByVal bDF As Boolean, ByVal bFN As Boolean, ByVal bSE As Boolean, ByVal bTU As Boolean, ByRef dsOut As DataSet)
        Throw New NotImplementedException("issue 4")
    End Sub

    Public Function DuplicaElaborazione() As Boolean
        Throw New NotImplementedException("issue 4")
    End Function

End Class

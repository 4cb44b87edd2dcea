Partial Public Class CLEEFSPES

    Public Function GeneraFileCheckNoteCred() As Boolean
        Throw New NotImplementedException("issue 6")
    End Function

    Public Function RigheConIdivaNullo(ByRef strQuadro As String, ByRef strConto As String) As Boolean
        Throw New NotImplementedException("issue 6")
    End Function

    Public Function ScriviLogPreScritturaFile() As Boolean
        Throw New NotImplementedException("issue 6")
    End Function

    Public Function SalvaSptestateGeneraFile() As Boolean
        Throw New NotImplementedException("issue 6")
    End Function

    Public Function RitornaRigheGenFile(ByRef dttOut As DataTable) As Boolean
        Throw New NotImplementedException("issue 6")
    End Function

    Public Function RitornaRigheBLAggregate(ByRef dttOut As DataTable) As Boolean
        Throw New NotImplementedException("issue 6")
    End Function

    Public Function RitornaRigheTUAnalitiche(ByRef dttOut As DataTable) As Boolean
        Throw New NotImplementedException("issue 6")
    End Function

    Public Sub SalvaSPTESTATE_Annullamento()
        Throw New NotImplementedException("issue 6")
    End Sub

    Public Sub CancellaSPTESTATE_Annullamento()
        Throw New NotImplementedException("issue 6")
    End Sub

    Public Sub GeneraPdf(ByVal dttFiles As DataTable, ByVal bStampaQuadri As Boolean)
        Throw New NotImplementedException("issue 6")
    End Sub

End Class

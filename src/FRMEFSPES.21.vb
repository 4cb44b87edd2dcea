Partial Public Class FRMEFSPES
    Public Overridable Sub SelezionaDeselezionaRighe(ByVal bSeleziona As Boolean)
        Throw New NotImplementedException("issue 5")
    End Sub
    Public Overridable Sub SetFastZoom(ByVal strValore As String, ByRef oClePaTb As CLE__PATB)
        Throw New NotImplementedException("issue 5")
    End Sub
    Public Overridable Sub RicalcolaImportiTestateQuadro()
        Throw New NotImplementedException("issue 5")
    End Sub
    Public Overridable Sub AggiornaImporti()
        Throw New NotImplementedException("issue 5")
    End Sub
    Public Overridable Sub ScriviRigaInFile()
        Throw New NotImplementedException("issue 6")
    End Sub
    Public Overridable Sub InserisciRecordZ()
        Throw New NotImplementedException("issue 6")
    End Sub
    Public Overridable Sub RitornaRiga(ByVal strQuadro As String, ByVal strSezione As String, ByVal strCampo As String, ByVal strValore As String)
        Throw New NotImplementedException("issue 6")
    End Sub
    Public Overridable Function ConvCaratteriSpeciali(ByVal strIn As String) As String
        Throw New NotImplementedException("issue 6")
    End Function
    Public Overridable Function DecodificaQuadro(ByVal strQuadro As String) As String
        Throw New NotImplementedException("issue 6")
    End Function
    Public Overridable Sub InviaEMail(ByVal dttFiles As DataTable)
        Throw New NotImplementedException("issue 6")
    End Sub
End Class

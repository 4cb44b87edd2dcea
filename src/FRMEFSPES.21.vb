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
End Class

Public Class CLU__SPES
    ''' <summary>Which movements the extraction takes: ANNO by the VAT code's type and pro-rata, ELENCHI by its 'Elenchi Iva' flag.</summary>
    Public Enum EnOpzEstr
        ANNO = 0
        ELENCHI = 1
    End Enum
End Class

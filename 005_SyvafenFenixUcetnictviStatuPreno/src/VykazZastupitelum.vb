''' <summary>
''' Report for the council (PKP part 6): its part codes in uc_vykaz_ukazatele.cast_vykazu.
''' </summary>
Public NotInheritable Class VykazZastupitelum

    Public Enum ECastVykazu As Integer
        PKP6 = 600
    End Enum
End Class

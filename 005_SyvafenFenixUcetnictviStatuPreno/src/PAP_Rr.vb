''' <summary>
''' PAP report of the organisational units (PAPR): its part codes in uc_vykaz_ukazatele.cast_vykazu.
''' </summary>
Public NotInheritable Class PAP_Rr

    Public Enum ECastVykazu As Integer
        ''' <summary>Part XIV, the attachment Rr 14.</summary>
        PriloheRr14 = 1400
    End Enum
End Class

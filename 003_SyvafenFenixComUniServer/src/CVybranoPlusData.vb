''' <summary>
''' Pairs a Vybrano selection flag, default False, with any Data payload.
''' </summary>
Friend Class CVybranoPlusData
    Public Vybrano As Boolean = False
    Public Data As Object = Nothing
End Class

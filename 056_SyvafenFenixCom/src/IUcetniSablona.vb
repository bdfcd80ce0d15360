''' <summary>
''' Read-only accounting template: a numeric id plus its description text.
''' </summary>
Public Interface IUcetniSablona
    ReadOnly Property Id() As Integer
    ReadOnly Property Popis() As String
End Interface

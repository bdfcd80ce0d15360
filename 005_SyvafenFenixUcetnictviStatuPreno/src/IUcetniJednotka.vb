''' <summary>An accounting unit as the message list shows it by name; UcetniJednotka implements it.</summary>
Public Interface IUcetniJednotka
    ReadOnly Property Nazev As String
End Interface

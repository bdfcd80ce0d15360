''' <summary>
''' Lists the button sets for a detail message box: OK alone, or Pokracovat with Ukoncit.
''' </summary>
Public Enum MessageBoxWithDetailButtons As Integer
    OK = 0
    PokracovatUkoncit = 1
End Enum

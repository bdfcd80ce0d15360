''' <summary>
''' Lists the results a detail message box returns, one per button: OK, Pokracovat or Ukoncit.
''' </summary>
Public Enum MessageBoxWithDetailResult As Integer
    OK = 0
    Pokracovat = 1
    Ukoncit = 2
End Enum

Imports System.Windows.Forms
Public Class CKlavesnice
  Const className = "cKlavesnice"

  Public Enum StavKlavesy
    stkNahore
    stkDole
  End Enum
  <Obsolete("Use VisualBasic: My.Computer.Keyboard")> _
  Public Function KlavesaJeDole(ByRef klavesa As Keys) As Boolean
    ' The ByRef key is only read. Of the two flags KeyState fills, only the down flag is returned.
    Dim kl As Keys = klavesa
    Dim down As Boolean = Nothing
    Dim toggled As Boolean = False
    KeyState(kl, down, toggled)
    KlavesaJeDole = down
  End Function

End Class

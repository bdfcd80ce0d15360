''' <summary>
''' Gives the machine and user names from the COMPUTERNAME and USERNAME environment variables.
''' </summary>
Public Class Environment
  Public ReadOnly Property ComputerName() As String
    Get
      Return Environ("COMPUTERNAME")
    End Get
  End Property

  Public ReadOnly Property UserName() As String
    Get
      Return Environ("USERNAME")
    End Get
  End Property
End Class

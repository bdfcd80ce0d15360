''' <summary>
''' Exposes four icons from the application resources as read-only properties, so callers pick an
''' icon by its role instead of by its resource name.
''' </summary>
Friend Class IconSet

  Public ReadOnly Property Zalohovani() As Icon
    Get
      Return My.Resources.ico101
    End Get
  End Property

  Public ReadOnly Property Backup() As Icon
    Get
      Return My.Resources.ico102
    End Get
  End Property

  Public ReadOnly Property Restore() As Icon
    Get
      Return My.Resources.ico103
    End Get
  End Property

  Public ReadOnly Property Options() As Icon
    Get
      Return My.Resources.ico104
    End Get
  End Property

End Class

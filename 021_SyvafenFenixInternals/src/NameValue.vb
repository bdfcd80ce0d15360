''' <summary>
''' Pairs a name with a string value, both starting as empty strings. The parameterless constructor
''' delegates to the two-argument one, and the obsolete Init sets both fields the same way.
''' </summary>
Public Class NameValue

  Private fName As String = ""
  <Obsolete("NameValue.Init je nahrazeno konstruktorem New.")> _
  Public Sub Init(ByVal name As String, ByVal value As String)
    fName = name
    fValue = value
  End Sub

  Private fValue As String = ""
  Public Property Name() As String
    Get
      Return fName
    End Get
    Set(ByVal value As String)
      fName = value
    End Set
  End Property

  Public Property Value() As String
    Get
      Return fValue
    End Get
    Set(ByVal Value As String)
      fValue = Value 
    End Set
  End Property

  Public Sub New()
    Me.New(String.Empty, String.Empty)
  End Sub

  Public Sub New(ByVal name As String, ByVal value As String)
    MyBase.New()
    fName = name
    fValue = value
  End Sub

End Class

''' <summary>
''' Pairs a name with a value of any type. The parameterless constructor passes String.Empty as the
''' value, so a fresh instance's Value is an empty string, not Nothing.
''' </summary>
Public Class NameVariant

  Private fName As String = ""
  Private fValue As Object

  <Obsolete("NameVariant.Init nahradit konstruktorem.")> _
  Public Sub Init(ByVal name As String, ByVal value As Object)
    fName = name
    fValue = value
  End Sub

  Public Property Name() As String
    Get
      Return fName
    End Get
    Set(ByVal value As String)
      fName = value
    End Set
  End Property

  Public Property Value() As Object
    Get
      Return fValue
    End Get
    Set(ByVal Value As Object)
      fValue = Value
    End Set
  End Property

  Public Sub New()
    Me.New(String.Empty, String.Empty)
  End Sub

  Public Sub New(ByVal name As String, ByVal value As Object)
    MyBase.New()
    fName = name
    fValue = value
  End Sub

End Class

''' <summary>
''' Stores an email address and a Jmeno value exactly as passed to the constructor, without checks,
''' and exposes both only through read-only properties.
''' </summary>
Public Class Kontakt

    Private _Email As String
    Private _Jmeno As String

    Public Sub New(ByVal vEmail As String, ByVal vJmeno As String)

        _Email = vEmail
        _Jmeno = vJmeno

    End Sub

    Public ReadOnly Property Email() As String
        Get
            Return _Email
        End Get
    End Property

    Public ReadOnly Property Jmeno() As String
        Get
            Return _Jmeno
        End Get
    End Property
End Class

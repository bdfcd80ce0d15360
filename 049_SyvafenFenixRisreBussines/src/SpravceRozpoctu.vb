''' <summary>
''' Údaje o správci rozpočtu (tabulka "rozpoctova_organizace")
''' </summary>
''' <remarks></remarks>
Public Class SpravceRozpoctu

    ''' <summary>
    ''' These values are fixed in the constructor and exposed only through read-only properties, so
    ''' a changed record needs a new instance.
    ''' </summary>
    Private _IdSpravceRozpoctu As Integer
    Private _Kod As String
    Private _Nazev As String
    ''' <summary>
    ''' The ICO is kept as text. Code that needs a number, such as the ico column in the database,
    ''' must convert it itself.
    ''' </summary>
    Private _Ico As String
    ''' <summary>
    ''' Rok is a Short, so any year value passed in must fit that type.
    ''' </summary>
    Private _Rok As Short

    Public Sub New(IdSpravceRozpoctu As Integer, Kod As String, Nazev As String, Ico As String, Rok As Short)
        _Ico = Ico
        _IdSpravceRozpoctu = IdSpravceRozpoctu
        _Kod = Kod
        _Nazev = Nazev
        _Rok = Rok
    End Sub

    Public ReadOnly Property IdSpravceRozpoctu() As Integer
        Get
            Return _IdSpravceRozpoctu
        End Get
    End Property
    Public ReadOnly Property Kod() As String
        Get
            Return _Kod
        End Get
    End Property
    Public ReadOnly Property Nazev() As String
        Get
            Return _Nazev
        End Get
    End Property
    Public ReadOnly Property Ico() As String
        Get
            Return _Ico
        End Get
    End Property
    Public ReadOnly Property Rok() As Short
        Get
            Return _Rok
        End Get
    End Property

End Class

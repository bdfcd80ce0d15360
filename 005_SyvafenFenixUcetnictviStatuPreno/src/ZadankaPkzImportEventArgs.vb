''' <summary>
''' Třída sloužící pro předání parametrů pro downloadovanou žádanku PKZ
''' </summary>
Public Class ZadankaPkzImportEventArgs
    Inherits EventArgs

    Private _JmenoSouboru As String
    Private _ZadankaIdentifikace As String
    Private _Ico As String
    Private _Storno As Boolean


    ''' <summary>
    ''' Storno is set to False explicitly, while the three string properties start as Nothing, not
    ''' String.Empty, so handlers need a Nothing check before using them.
    ''' </summary>
    Public Sub New()
        Me.Storno = False
    End Sub

    Public Property JmenoSouboru As String
        Get
            Return _JmenoSouboru
        End Get
        Set(value As String)
            _JmenoSouboru = value
        End Set
    End Property

    Public Property ZadankaIdentifikace As String
        Get
            Return _ZadankaIdentifikace
        End Get
        Set(value As String)
            _ZadankaIdentifikace = value
        End Set
    End Property

    Public Property Ico As String
        Get
            Return _Ico
        End Get
        Set(value As String)
            _Ico = value
        End Set
    End Property

    ''' <summary>
    ''' The args object is shared by reference, so a value set here by one event handler is seen by
    ''' the code that raised the event and by later handlers.
    ''' </summary>
    Public Property Storno As Boolean
        Get
            Return _Storno
        End Get
        Set(value As Boolean)
            _Storno = value
        End Set
    End Property

End Class

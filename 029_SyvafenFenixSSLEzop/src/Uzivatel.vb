''' <summary>
''' Immutable COM-visible user record with a name and an abbreviation, filled only by the library's
''' Friend constructor.
''' </summary>
<ComClass(Uzivatel.ClassId, Uzivatel.InterfaceId, Uzivatel.EventsId)> _
Public Class Uzivatel

    Public Const ClassId As String = "8ad0eddb-dbe7-4dc7-ac60-2a560e9a18f6"
    Public Const InterfaceId As String = "25a93874-1eef-4299-92b4-8e6a63077460"
    Public Const EventsId As String = "baa96f00-a92b-404e-86b9-83b3c4af4106"

    Private fJmeno As String
    Private fZkratka As String

    ''' <summary>
    ''' The private parameterless constructor keeps COM clients from creating an empty user; values
    ''' are stored as passed, Nothing included.
    ''' </summary>
    Private Sub New()
    End Sub
    Friend Sub New(ByVal jmeno As String, ByVal zkratka As String)
        fJmeno = jmeno
        fZkratka = zkratka
    End Sub

    Public ReadOnly Property Jmeno() As String
        Get
            Return fJmeno
        End Get
    End Property

    Public ReadOnly Property Zkratka() As String
        Get
            Return fZkratka
        End Get
    End Property

End Class

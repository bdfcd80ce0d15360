''' <summary>
''' Immutable COM-visible record of a file node holding a number, a name and an abbreviation; only
''' code inside this library can create instances, through the Friend constructor, and COM clients
''' can only read the three values.
''' </summary>
<ComClass(SpisovyUzel.ClassId, SpisovyUzel.InterfaceId, SpisovyUzel.EventsId)> _
Public Class SpisovyUzel

    ''' <summary>GUID COM třídy j.s.p.</summary>
    Public Const ClassId As String = "24524d17-7e71-4917-8dbd-24c663b5be59"
    ''' <summary>GUID interface COM třídy j.s.p.</summary>
    Public Const InterfaceId As String = "0f3a9e7a-222a-4f4e-a322-e8dafce5c91d"
    ''' <summary>GUID interface událostí COM třídy j.s.p.</summary>
    Public Const EventsId As String = "292ba0cf-bf5c-492a-ad2f-7f5b4d58b07d"

#Region "Promenne"

    Private fCislo As String
    Private fNazev As String
    Private fZkratka As String


    ''' <summary>
    ''' Private, so there is no public parameterless constructor and COM clients cannot create
    ''' instances themselves.
    ''' </summary>
    Private Sub New()
    End Sub
    Friend Sub New(ByVal cislo As String, ByVal nazev As String, ByVal zkratka As String)
        fCislo = cislo
        fNazev = nazev
        fZkratka = zkratka
    End Sub

    Public ReadOnly Property Cislo() As String
        Get
            Return fCislo
        End Get
    End Property

    Public ReadOnly Property Nazev() As String
        Get
            Return fNazev
        End Get
    End Property

    Public ReadOnly Property Zkratka() As String
        Get
            Return fZkratka
        End Get
    End Property

#End Region

End Class

''' <summary>Návratová hodnota z WebService EZOP</summary>
<ComClass(Result.ClassId, Result.InterfaceId, Result.EventsId)> _
Public Class Result

    ''' <summary>GUID COM třídy j.s.p.</summary>
    Public Const ClassId As String = "f25d4887-65b0-4c7b-a6e2-8d226c9fb71d"
    ''' <summary>GUID interface COM třídy j.s.p.</summary>
    Public Const InterfaceId As String = "e3120e31-1dda-4080-a6b3-80c5878ad45a"
    ''' <summary>GUID interface událostí COM třídy j.s.p.</summary>
    Public Const EventsId As String = "31d5ce7d-4254-49af-8794-d5afc426272e"

#Region "Konstruktory + Factory metody"

    ''' <summary>Konstruktor bez parametru (pro COM)</summary>
    Public Sub New()

    End Sub

    ''' <summary>Konstruktor z nativní třídy Ws. Pokud je WsResult Nothing, zůstanou hodnoty výchozí</summary>
    ''' <param name="WsResult"></param>
    Friend Sub New(ByVal WsResult As wsEzop.cResult)
        ' A Nothing result leaves ID at 0, which reads as ENavratKod.OK, and Popis as Nothing.
        If WsResult Is Nothing Then Exit Sub

        With WsResult
            ' ENavratKod lists the service's numeric codes. An enum field can hold a code that is
            ' not listed, and it keeps its number.
            mID = .ResultID
            mPopis = .Description
        End With

    End Sub

#End Region

#Region "Pomocne"

    ''' <summary>Návratová hodnota WebService EZOP</summary>
    Public Enum ENavratKod
        ''' <summary>OK.</summary>
        OK = 0
        ''' <summary>Obecná chyba databáze.</summary>
        ChybaDB = 1
        ''' <summary>Špatný login.</summary>
        ChybnyLogin = 2
        ''' <summary>Neoprávněný přístup (např.neplatný Session_id).</summary>
        NeniOpravneni = 3
        ''' <summary>Neplatné parametry.</summary>
        NeplatneParametry = 4
        ''' <summary>Služba je vypnuta, nebo přetížena.</summary>
        SluzbaNedostupna = 5
        ''' <summary>Neznámá chyba.</summary>
        JinaChyba = 99

    End Enum
#End Region

#Region "Property"

    ''' <summary>
    ''' Set only by the constructor. There are no setters, so a Result does not change after
    ''' creation.
    ''' </summary>
    Private mID As ENavratKod
    Private mPopis As String

    ''' <summary>Návratový kód</summary>
    Public ReadOnly Property ID() As ENavratKod
        Get
            Return mID
        End Get
    End Property

    ''' <summary>Popis návratového kódu</summary>
    Public ReadOnly Property Popis() As String
        Get
            Return mPopis
        End Get
    End Property

#End Region

End Class

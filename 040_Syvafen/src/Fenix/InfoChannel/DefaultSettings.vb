' Keeps fixed defaults for the information channel: assembly-wide key name constants, a download
' location and file name, a default periodicity and channel id, and a two-way mapping between a
' channel id and its link. GetChannelId and GetChannelUri round-trip for the one known channel:
' GetChannelUri(1) returns the link with its trailing slash, which GetChannelId turns back into 1.
' Any other id gives an empty string, which GetChannelId maps to 0, so -1 never survives that
' round trip.
Namespace Fenix.InfoChannel
Class DefaultSettings
    ''' <summary>
    ''' These Friend constants give every class in the assembly the same key names. No values are
    ''' stored under them in this class.
    ''' </summary>
    Friend Const KEY_EXTERN As String = "SAU_InfoChannelExtern"
    Friend Const KEY_PROVIDER As String = "SAU_InfoChannelProvider"
    Friend Const KEY_SERVER As String = "SAU_InfoChannelServer"
    Friend Const KEY_DATABASE As String = "SAU_InfoChannelDatabase"

    Friend Const SUB_KEY As String = "Syvafen.Fenix.InfoChannel"

    Const HELIOS_FENIX_INFO_CHANNEL_URI As String = "http://ftp.vendor.example/fenix/software/"
    Const HELIOS_FENIX_INFO_CHANNEL_FILE_NAME As String = "fenix_info.xml"

    Const DEFAULT_PERIODICITY As Short = 1
    Const DEFAULT_CHANNEL_ID As Integer = 1

    ''' <summary>
    ''' The backing constants have no modifier and so are Private; these read-only properties expose
    ''' their values to the assembly without exposing the constants themselves.
    ''' </summary>
    Friend Shared ReadOnly Property HeliosFenixInfoChannelUri() As String
        Get
            Return HELIOS_FENIX_INFO_CHANNEL_URI
        End Get
    End Property

    Friend Shared ReadOnly Property HeliosFenixInfoChannelFileName() As String
        Get
            Return HELIOS_FENIX_INFO_CHANNEL_FILE_NAME
        End Get
    End Property

    Friend Shared ReadOnly Property DefaultPeriodicity() As Short
        Get
            Return DEFAULT_PERIODICITY
        End Get
    End Property

    Friend Shared ReadOnly Property DefaultChannelID() As Integer
        Get
            Return DEFAULT_CHANNEL_ID
        End Get
    End Property

    ''' <summary>
    ''' The link is trimmed, lowercased and given a trailing "/" before matching, so case and a
    ''' missing slash do not matter. An empty link gives 0; any other link except the known channel gives -1.
    ''' </summary>
    Friend Shared Function GetChannelId(ByVal link As String) As Integer
        link = Trim(LCase(link))
        If link <> "" AndAlso Right(link, 1) <> "/" Then link = link & "/"
        ' Normalisation happens before matching, so a link in upper case, with spaces around it,
        ' or without its final slash still reaches Case 1.
        Select Case link
            Case ""
                Return 0
            Case "http://www.vendor.example/produkty/fenix/novinky/"
                Return 1
            Case Else
                Return -1
        End Select

    End Function

    ''' <summary>
    ''' For example, id 1 gives the normalised link, and so does GetChannelId's input form. Ids 0,
    ''' -1 and every other value give an empty string.
    ''' </summary>
    Friend Shared Function GetChannelUri(ByVal channelId As Integer) As String
        Select Case channelId
            Case 1
                Return "http://www.vendor.example/produkty/fenix/novinky/"
            Case Else
                Return ""
        End Select
    End Function
End Class
End Namespace

Imports Syvafen.Fenix.SpolecneKlient

''' <summary>
''' Base of the part's COM connector: connects to the Fenix database from the host's ODBC connect string
''' and keeps the connection (ConnectionKeeper), the host's application name and user for the jobs.
''' </summary>
Public Class ComConnectorPredek

    Private _Initialized As Boolean = False
    Private _GConnect As String = ""
    Private _AppName As String = ""
    Private _UserName As String = ""

    Public Overridable Function Initialize(gConnect As String, vAppName As String, vUserName As String) As Boolean
        _GConnect = gConnect
        _AppName = vAppName
        _UserName = vUserName
        Dim ErrorMessage As String = ""
        ' verified without DoNotReset, so the verified string becomes ConnectionKeeper.ConnString
        _Initialized = SpojeniDb.VerifyConnString(SpojeniDb.GetNetConstrFromDsnConnect(gConnect), ErrorMessage, False)
        Return _Initialized
    End Function

    Public ReadOnly Property Initialized As Boolean
        Get
            Return _Initialized
        End Get
    End Property

    Public ReadOnly Property GConnect As String
        Get
            Return _GConnect
        End Get
    End Property

    Public ReadOnly Property AppName As String
        Get
            Return _AppName
        End Get
    End Property

    Public ReadOnly Property UserName As String
        Get
            Return _UserName
        End Get
    End Property

End Class

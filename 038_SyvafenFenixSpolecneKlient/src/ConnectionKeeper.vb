''' <summary>
''' The process-wide connection string of the signed-in user and the OLE DB provider it was built for.
''' Set once after a successful login (Data.Connector, mdiMain, SpojeniDb.VerifyConnString); every part reads it.
''' </summary>
Public NotInheritable Class ConnectionKeeper

    Private Shared _connString As String = String.Empty
    Private Shared _typOleDb As SpojeniDb.ESupportedProviders = SpojeniDb.ESupportedProviders.Unknown

    Private Sub New()
    End Sub

    Public Shared ReadOnly Property ConnString() As String
        Get
            Return _connString
        End Get
    End Property

    Public Shared ReadOnly Property TypOleDb() As SpojeniDb.ESupportedProviders
        Get
            Return _typOleDb
        End Get
    End Property

    Public Shared ReadOnly Property JeNastaven() As Boolean
        Get
            Return Not String.IsNullOrEmpty(_connString)
        End Get
    End Property

    Public Shared ReadOnly Property JeOracle() As Boolean
        Get
            Return _typOleDb = SpojeniDb.ESupportedProviders.Oracle_MS_OLEDB OrElse _typOleDb = SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB
        End Get
    End Property

    ''' <summary>Keeps the first string set; a new one takes effect only after Reset.</summary>
    Public Shared Sub SetConnStringIfEmpty(ByVal connString As String, ByVal provider As SpojeniDb.ESupportedProviders)
        If JeNastaven Then Return
        _connString = connString
        _typOleDb = provider
    End Sub

    Public Shared Sub Reset()
        _connString = String.Empty
        _typOleDb = SpojeniDb.ESupportedProviders.Unknown
    End Sub

End Class

' Describes a SQL Server connection through the SqlOleDB provider, adding the initial catalog and
' a connection timeout to the common data source, user and password keys. DisplayText shows the
' bracketed data source and the catalog, e.g. [srv01].Sales.
Imports System.Data.OleDb

Public Class SqlConnectionStringParts
	Inherits ConnectionStringParts

	Private Const _initialCatalogKey As String = "Initial Catalog"
	Private Const _connectionTimeoutKey As String = "Connection Timeout"
	Private Const _defaultConnectionTimeout As Integer = 20
	Private Const _provider As String = "SqlOleDB"

	''' <summary>
	''' Defaults to 20; the OLE DB Connection Timeout is measured in seconds.
	''' </summary>
	Private _connectionTimeout As Integer = _defaultConnectionTimeout
	Private _initialCatalog As String = String.Empty

	Public Property ConnectionTimeout() As Integer
		Get
			Return _connectionTimeout
		End Get
		Set(ByVal value As Integer)
			_connectionTimeout = value
		End Set
	End Property
	Public Property InitialCatalog() As String
		Get
			Return _initialCatalog
		End Get
		Set(ByVal value As String)
			_initialCatalog = value
		End Set
	End Property

	Public Overrides ReadOnly Property DisplayText() As String
		Get
			Return String.Format("[{0}].{1}", DataSource, InitialCatalog)
		End Get
	End Property

	Public Overrides Function ToConnectionStringBuilder() As OleDbConnectionStringBuilder
		Dim result As OleDbConnectionStringBuilder = MyBase.ToConnectionStringBuilder()
		result.Provider = _provider
		result.Add(_initialCatalogKey, InitialCatalog)
		' The timeout is added as an Integer and appears in the connection string as its text,
		' e.g. Connection Timeout=20.
		result.Add(_connectionTimeoutKey, ConnectionTimeout)

		Return result
	End Function

	Public Sub New()
		MyBase.New(SupportedDatabases.MicrosoftSql)
	End Sub
End Class

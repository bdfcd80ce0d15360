' Holds the data source, user and password that every provider-specific connection description
' shares, and turns them into an OleDbConnectionStringBuilder. Subclasses fix the database type
' through the constructor and supply DisplayText. They extend ToConnectionStringBuilder by calling
' the base version and then adding their provider and extra keys.
Imports System.Data.OleDb

Public MustInherit Class ConnectionStringParts
	Private Const _userIdKey As String = "User ID"
	Private Const _passwordKey As String = "Password"
	Private Const _initialCatalogKey As String = "Initial Catalog"
	Private Const _connectionTimeoutKey As String = "Connection Timeout"
	Private Const _defaultConnectionTimeout As Integer = 20

	''' <summary>
	''' Defaults to MicrosoftSql, but the only constructor always overwrites it with the subclass's
	''' type.
	''' </summary>
	Private _databaseType As SupportedDatabases = SupportedDatabases.MicrosoftSql
	Private _dataSource As String = String.Empty
	Private _userId As String = String.Empty
	Private _password As String = String.Empty

	Public MustOverride ReadOnly Property DisplayText() As String

	Public ReadOnly Property DatabaseType() As SupportedDatabases
		Get
			Return _databaseType
		End Get
	End Property
	Public Property DataSource() As String
		Get
			Return _dataSource
		End Get
		Set(ByVal value As String)
			_dataSource = value
		End Set
	End Property
	Public Property UserId() As String
		Get
			Return _userId
		End Get
		Set(ByVal value As String)
			_userId = value
		End Set
	End Property
	Public Property Password() As String
		Get
			Return _password
		End Get
		Set(ByVal value As String)
			_password = value
		End Set
	End Property

	''' <summary>
	''' Overrides must start from MyBase's builder so that the data source, user and password stay
	''' in the connection string.
	''' </summary>
	Public Overridable Function ToConnectionStringBuilder() As OleDbConnectionStringBuilder
		Return convertCommonProperties()
	End Function

	Private Function convertCommonProperties() As OleDbConnectionStringBuilder
		Dim builder As New OleDbConnectionStringBuilder()
		builder.DataSource = DataSource
		builder.Add(_userIdKey, UserId)
		builder.Add(_passwordKey, Password)
		Return builder
	End Function

	Public Sub New(ByVal databaseType As SupportedDatabases)
		_databaseType = databaseType
	End Sub
End Class

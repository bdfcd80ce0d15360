' Wraps one OleDbConnection described by ConnectionStringParts and runs SQL through it, getting
' dialect, identity and schema helpers for its database type from DatabaseFactory. Every execute
' overload ends in ExecuteQuery(command) or ExecuteNonQuery(command). These open the connection
' only when needed, attach the TransactionCounter's current transaction, and close the connection
' again only if they opened it. Scalar and row helpers reduce the first result table to one value
' or one row. The user schema, the schema and the identity helper are created on first use and
' cached.
Imports System.Data
Imports System.Data.OleDb

Public Class Database
	Implements IDisposable

	Private _selectIdentityBatch As ISelectIdentityBatch
	Private _databaseType As SupportedDatabases
	Private _dbUser As String
	Private _dbUsersSchema As String = Nothing
	Private _displayText As String = String.Empty
	Private _connection As OleDbConnection
	Private _schema As DatabaseSchema
	Private _defaultCommandTimeout As Integer
	Private _transaction As TransactionCounter

    ''' <summary>
    ''' Truncates the server time to whole seconds, e.g. 10:15:30.742 becomes 10:15:30.
    ''' </summary>
    Public Function NowWithoutMilliseconds() As Date
        Dim n As Date = Now()
        Return New Date(n.Year, n.Month, n.Day, n.Hour, n.Minute, n.Second)
    End Function

    ''' <summary>
    ''' Reads the clock of the database server, not the local machine, through the dialect's
    ''' SelectGetDate query.
    ''' </summary>
    Public Function Now() As Date
        Return DirectCast(ExecuteScalar(Me.SqlDialect.SelectGetDate), Date)
	End Function

	Public Function Table(ByVal name As String) As Syvafen.Data.Table
		Return New Table(Me, name)
	End Function
	Public Function TableExists(ByVal tableName As String) As Boolean
		If String.IsNullOrWhiteSpace(tableName) Then
			Throw New ArgumentNullException("tableName")
		End If

		' The dialect SQL is also formatted with the table name. The table counts as existing only
		' when the count is exactly 1; a null count converts to 0 and gives False.
		Dim sql As String = SqlDialect.SelectCountOfTableWithNameSql(DBUsersSchema, tableName)
        Return ExecuteScalarValue(String.Format(sql, tableName)).ToInt32() = 1
    End Function

	''' <summary>
	''' Commands are bound to the shared connection and get the default timeout; the transaction is
	''' attached later, when the command runs.
	''' </summary>
	Public Function CreateCommand() As OleDbCommand
		Dim result As OleDbCommand = _connection.CreateCommand()
		result.CommandTimeout = DefaultCommandTimeout

		Return result
	End Function
	Public Function CreateCommand(ByVal sql As String) As OleDbCommand
		Dim result As OleDbCommand = CreateCommand()
		result.CommandText = sql

		Return result
	End Function

	Public Function ExecuteQuery(ByVal sql As String) As DataTable
		If String.IsNullOrWhiteSpace(sql) Then
			Throw New ArgumentNullException("sql")
		End If

		Using cmd As OleDbCommand = CreateCommand(sql)
			Return ExecuteQuery(cmd)
		End Using
	End Function
	Public Function ExecuteQuery(ByVal command As OleDbCommand) As DataTable
		If command Is Nothing Then
			Throw New ArgumentNullException("command")
		End If

		' A new opener for each call records whether this call opened the connection, so a
		' connection that was already open stays open afterwards.
		Dim opener As New ConnectionOpenerWithPreviousState(_connection)
		Try
			opener.OpenIfIsNotOpen()
			setupTransactionIfNecessary(command)

			Using adapter As New OleDbDataAdapter()
				adapter.SelectCommand = command

				Dim data As New DataSet
				adapter.Fill(data)

				' Only the first result set of the command is returned.
				Return data.Tables(0)
			End Using
		Finally
			opener.CloseIfWasOpenHere()
		End Try
	End Function

	Public Function ExecuteRow(ByVal command As OleDbCommand) As FirstRow
		Return New FirstRow(ExecuteQuery(command))
	End Function

	Public Function ExecuteRow(ByVal sql As String) As FirstRow
		Return New FirstRow(ExecuteQuery(sql))
	End Function

	Public Function ExecuteScalarValue(ByVal sql As String) As DatabaseValue
		Using cmd As OleDbCommand = Me.CreateCommand(sql)
			Return ExecuteScalarValue(cmd)
		End Using
	End Function
	Public Function ExecuteScalarValue(ByVal cmd As OleDbCommand) As DatabaseValue
		Dim result As Object = ExecuteScalar(cmd)
		If result Is Nothing Then
			Return DatabaseValue.Empty
		End If
		Return New DatabaseValue(result)
	End Function

	Public Function ExecuteScalar(ByVal sql As String) As Object
		Using cmd As OleDbCommand = Me.CreateCommand(sql)
			Return ExecuteScalar(cmd)
		End Using
	End Function
	Public Function ExecuteScalar(ByVal cmd As OleDbCommand) As Object
		If cmd Is Nothing Then
			Throw New ArgumentNullException("cmd")
		End If

		' Returns the first column of the first row. No rows and a DBNull cell both give Nothing,
		' which ExecuteScalarValue maps to DatabaseValue.Empty.
		Using dt As DataTable = Me.ExecuteQuery(cmd)
			If dt.Rows.Count = 0 Then
				Return Nothing
			End If

			If dt.Rows(0).IsNull(0) Then
				Return Nothing
			End If

			Return dt.Rows(0).Item(0)
		End Using
	End Function

	Public Function ExecuteNonQuery(ByVal sql As String) As Integer
		If String.IsNullOrWhiteSpace(sql) Then
			Throw New ArgumentNullException("sql")
		End If

        Using cmd As OleDbCommand = Me.CreateCommand(sql)
            Return ExecuteNonQuery(cmd)
        End Using
	End Function
	Public Function ExecuteNonQuery(ByVal command As OleDbCommand) As Integer
		If command Is Nothing Then
			Throw New ArgumentNullException("command")
		End If
		' Non-queries are refused while the transaction counter is rolling back; ExecuteQuery does
		' not make this check.
		throwWhenIsInRollingBack()

		Dim opener As New ConnectionOpenerWithPreviousState(_connection)
		Try
			opener.OpenIfIsNotOpen()
			setupTransactionIfNecessary(command)

			Return command.ExecuteNonQuery()
		Finally
			opener.CloseIfWasOpenHere()
		End Try
	End Function
	''' <summary>
	''' The run-then-read-identity sequence is handed to the helper for this database type, which is
	''' created once on first use.
	''' </summary>
	Public Function ExecuteNonQueryThenSelectIdentity(ByVal command As OleDbCommand) As Integer
		Return Me.selectIdentityBatch.ExecuteNonQueryThenSelectIdentity(Me, command)
	End Function

	Private ReadOnly Property selectIdentityBatch() As ISelectIdentityBatch
		Get
			If _selectIdentityBatch Is Nothing Then
				_selectIdentityBatch = DatabaseFactory.CreateSelectIdentityBatch(_databaseType)
			End If

			Return _selectIdentityBatch
		End Get
	End Property

	Private Sub throwWhenIsInRollingBack()
		If Transaction.IsRollingBack Then
			Throw New InvalidOperationException("Transaction is rolling back.")
		End If
	End Sub

	Private Sub setupTransactionIfNecessary(ByVal command As OleDbCommand)
		If command Is Nothing Then
			Throw New ArgumentNullException("command")
		End If
		If Transaction.IsInTransaction Then
			' Commands are enlisted when they execute, so a command created before a transaction
			' began still joins it.
			command.Transaction = Transaction.CurrentTransaction
		End If
	End Sub

	''' <summary>
	''' The next id is the column maximum plus one, e.g. a maximum of 41 gives 42.
	''' </summary>
	Public Function SelectNewId(ByVal tableName As String, ByVal columnName As String) As Integer
		Return Me.Table(tableName).Max(columnName).ToInt32() + 1
	End Function

	Public Sub New(ByVal toConnect As ConnectionStringParts)
		If toConnect Is Nothing Then
			Throw New ArgumentNullException("toConnect")
		End If

		With toConnect
			' PersistSecurityInfo is forced to False so that the connection's ConnectionString no
			' longer returns the password once the connection has been opened.
			_connection = New OleDbConnection(changePersistSecurityInfoToFalse(.ToConnectionStringBuilder().ConnectionString))
			_databaseType = .DatabaseType
			_dbUser = .UserId
			' The transaction counter shares the same connection object that every command created
			' here uses.
			_transaction = New TransactionCounter(_connection)
		End With

		_displayText = toConnect.DisplayText
	End Sub
	Private Function changePersistSecurityInfoToFalse(ByVal connectionString As String) As String
		Return New OleDbConnectionStringBuilder(connectionString) With {.PersistSecurityInfo = False}.ToString
	End Function


	Private _disposedValue As Boolean = False        ' To detect redundant calls

	''' <summary>
	''' Closes the connection and drops cached state; after disposal Schema returns Nothing instead
	''' of building a new schema.
	''' </summary>
	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		If Not Me._disposedValue Then
			If disposing Then
				If Me._connection IsNot Nothing Then
					Me._connection.Close()
				End If
				Me._connection = Nothing
				Me._dbUser = String.Empty
				Me._schema = Nothing
			End If
		End If
		Me._disposedValue = True
	End Sub

#Region " IDisposable Support "
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
#End Region

	Public ReadOnly Property DatabaseType() As SupportedDatabases
		Get
			Return _databaseType
		End Get
	End Property
	Public ReadOnly Property DBUser() As String
		Get
			Return _dbUser
		End Get
	End Property
	Public ReadOnly Property DBUsersSchema() As String
		Get
			If _dbUsersSchema Is Nothing Then
				' Queried once. A null result becomes an empty string, which is cached and not
				' queried again.
				_dbUsersSchema = ExecuteScalarValue(SqlDialect.SelectUsersDefaultSchemaSql(DBUser)).ToString
			End If

			Return _dbUsersSchema
		End Get
	End Property
	Public ReadOnly Property DisplayText() As String
		Get
			Return _displayText
		End Get
	End Property
	Public ReadOnly Property Connection() As OleDbConnection
		Get
			Return _connection
		End Get
	End Property
	Public ReadOnly Property Schema() As DatabaseSchema
		Get
			If Not _disposedValue AndAlso _schema Is Nothing Then
				_schema = New DatabaseSchema(Me)
			End If
			Return _schema
		End Get
	End Property
	Public ReadOnly Property SqlDialect() As ISqlDialect
		Get
			' A new dialect object is created on every access.
			Return DatabaseFactory.CreateSqlDialect(DatabaseType)
		End Get
	End Property
	Public ReadOnly Property DefaultCommandTimeout() As Integer
		Get
			' Integer Nothing is 0, so the setting is read again whenever the cached value is 0.
			If _defaultCommandTimeout = Nothing Then
				_defaultCommandTimeout = My.Settings.DefaultCommandTimeout
			End If
			Return _defaultCommandTimeout
		End Get
	End Property
	Public ReadOnly Property Transaction() As TransactionCounter
		Get
			Return _transaction
		End Get
	End Property
End Class

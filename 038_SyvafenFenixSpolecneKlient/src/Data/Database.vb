' Wraps one OLE DB connection built from the connection info and runs queries, scalars and
' non-queries on it. Each execute path opens the connection through
' ConnectionOpenerWithPreviousState only when it is closed. It enlists the command in the
' TransactionCounter's current transaction when one is active, and afterwards closes the
' connection only if it opened it. String overloads build a command with the default timeout and
' delegate to the command overloads. Row and scalar helpers are built on ExecuteQuery, and the SQL
' dialect and schema reader are picked from the provider type.
Imports System.Data.OleDb
Imports Syvafen.Fenix.SpolecneKlient.Routines

Namespace Data
	Public Class Database
		Implements IDisposable
		<CLSCompliant(False)> _
		Public Sub New(ByVal applicationConnection As SpojeniDb.ConnectionInfo)
			If (applicationConnection Is Nothing) Then Throw New ArgumentNullException("applicationConnection")

			With applicationConnection
				' Persist Security Info is forced off so that, once the connection is open, its
				' ConnectionString no longer returns the password.
				_connection = New OleDbConnection(changePersistSecurityInfoToFalse(.BuildConnectionString()))
				_databaseType = .Provider
				_dbUser = .DbLogin
			End With

			' The counter shares this connection, and the execute methods read its state to attach
			' each command to the open transaction.
			_transaction = New TransactionCounter(_connection)
		End Sub

		Private Function changePersistSecurityInfoToFalse(ByVal connectionString As String) As String
			Dim Builder As New OleDbConnectionStringBuilder(connectionString)
			Builder.PersistSecurityInfo = False

			Return Builder.ToString()
		End Function

        Public Function Now() As DateTime
            ' The time comes from the database server through the dialect's get-date SQL, not from
            ' the local clock.
            Return DirectCast(ExecuteScalar(Me.SqlDialect.SelectGetDate), DateTime)
        End Function
        Public Function NowWithoutMilliseconds() As DateTime
            Dim current As DateTime = Me.Now()
            ' Rebuilds the value from whole components, so 10:15:30.456 becomes 10:15:30.000, and
            ' the result's Kind is Unspecified.
            Return New DateTime(current.Year, current.Month, current.Day, current.Hour, current.Minute, current.Second)
        End Function

		Public Function Table(ByVal name As String) As Table
			Return New Table(name)
		End Function

		Public Function CreateCommand() As OleDbCommand
			Dim returnValue As OleDbCommand = _connection.CreateCommand
			returnValue.CommandTimeout = DefaultCommandTimeout

			Return returnValue
		End Function
		Public Function CreateCommand(ByVal sql As String) As OleDbCommand
			Dim retVal As OleDbCommand = CreateCommand()
			retVal.CommandText = sql
			Return retVal
		End Function

		Public Function ExecuteQuery(ByVal sql As String) As DataTable
			If StringRoutines.IsBlank(sql) Then Throw New ArgumentNullException("sql")

			Using cmd As OleDbCommand = CreateCommand(sql)
				Return ExecuteQuery(cmd)
			End Using
		End Function
		Public Function ExecuteQuery(ByVal command As OleDbCommand) As DataTable
			If command Is Nothing Then Throw New ArgumentNullException("command")

			' The opener is local to each call, so a nested call on a connection that is already
			' open does not close it underneath the outer caller.
			Dim connectionOpener As New ConnectionOpenerWithPreviousState(_connection)

			Try
				connectionOpener.OpenIfIsNotOpen()
				' OLE DB rejects a command on a connection with a pending local transaction unless
				' the command's Transaction is set, so this must run before Fill.
				setupTransactionIfNecessary(command)
				Using adapter As New OleDbDataAdapter
					adapter.SelectCommand = command
					Dim Ds As New DataSet
					adapter.Fill(Ds)

					' Only the first result set is returned, and further tables filled by a batch
					' are dropped.
					Return Ds.Tables(0)
				End Using

			Finally
				connectionOpener.CloseIfWasOpenHere()
			End Try
		End Function

		Public Function ExecuteRow(ByVal command As OleDbCommand) As FirstRow
			Return New FirstRow(ExecuteQuery(command))
		End Function
		Public Function ExecuteRow(ByVal sql As String) As FirstRow
			Return New FirstRow(ExecuteQuery(sql))
		End Function

		Public Function ExecuteScalarValue(ByVal sql As String) As DatabaseValue
			Using command As OleDbCommand = CreateCommand(sql)
				Return ExecuteScalarValue(command)
			End Using
		End Function
		Public Function ExecuteScalarValue(ByVal cmd As OleDbCommand) As DatabaseValue
			Dim value As Object = ExecuteScalar(cmd)
			' No row and a database null both come back from ExecuteScalar as Nothing, and both
			' map to DatabaseValue.Empty.
			If value Is Nothing Then Return DatabaseValue.Empty

			Return New DatabaseValue(value)
		End Function

		Public Function ExecuteScalar(ByVal sql As String) As Object
			Using command As OleDbCommand = CreateCommand(sql)
				Return ExecuteScalar(command)
			End Using
		End Function
		Public Function ExecuteScalar(ByVal cmd As OleDbCommand) As Object
			If cmd Is Nothing Then Throw New ArgumentNullException("cmd")

			Using results As DataTable = ExecuteQuery(cmd)
				' Returns the first column of the first row; an empty result or a database null
				' gives Nothing rather than DBNull.Value.
				If results.Rows.Count = 0 Then Return Nothing

				If results.Rows(0).IsNull(0) Then Return Nothing

				Return results.Rows(0)(0)
			End Using
		End Function

		Public Function ExecuteNonQuery(ByVal sql As String) As Integer
			If StringRoutines.IsBlank(sql) Then Throw New ArgumentNullException("sql")

			Using cmd As OleDbCommand = CreateCommand(sql)
				Return ExecuteNonQuery(cmd)
			End Using
		End Function
		Public Function ExecuteNonQuery(ByVal command As OleDbCommand) As Integer
			If command Is Nothing Then Throw New ArgumentNullException("command")

			' Writes are refused while the transaction counter is rolling back, but queries still
			' run.
			throwWhenIsInRollingBack()

			Dim connectionOpener As New ConnectionOpenerWithPreviousState(_connection)

			Try
				connectionOpener.OpenIfIsNotOpen()
				setupTransactionIfNecessary(command)

				Return command.ExecuteNonQuery()

			Finally
				connectionOpener.CloseIfWasOpenHere()
			End Try
		End Function
		Private Sub throwWhenIsInRollingBack()
			If Not Transaction.IsRollingBack Then Return

			Throw New InvalidOperationException("Transaction is rolling back.")
		End Sub
		Private Sub setupTransactionIfNecessary(ByVal command As OleDbCommand)
			If (command Is Nothing) Then Throw New ArgumentNullException("command")
			If Not Transaction.IsInTransaction Then Return

			command.Transaction = Transaction.CurrentTransaction
		End Sub
		Public Function SelectNewId(ByVal tableName As String, ByVal columnName As String) As Integer
			' The next key is the column's maximum plus one, so a maximum of 41 gives 42.
			Return Me.Table(tableName).Max(columnName).ToInt32 + 1
		End Function

		Public ReadOnly Property DatabaseType() As SpojeniDb.ESupportedProviders
			Get
				Return _databaseType
			End Get
		End Property
		Public ReadOnly Property DBUser() As String
			Get
				Return _dbUser
			End Get
		End Property
        Public ReadOnly Property Connection() As OleDbConnection
            Get
                Return _connection
            End Get
        End Property
        Public ReadOnly Property Schema() As DatabaseSchema
            Get
                ' The schema is created lazily once; after Dispose it is not recreated and Nothing
                ' is returned.
                If Not _disposedValue AndAlso _schema Is Nothing Then _schema = New DatabaseSchema(Me)

                Return _schema
            End Get
        End Property
		Public ReadOnly Property SqlDialect() As ISqlDialect
			Get
				Return DatabaseFactory.CreateSqlDialect(Me.DatabaseType)
			End Get
		End Property

		Public ReadOnly Property DefaultCommandTimeout() As Integer
			Get
                If _defaultCommandTimeout = 0 Then
                    ' The value is read through Registr.CtiSpolReg with "QueryTimeout", "60" and
                    ' "Login", then parsed and cached. Because 0 marks the uncached state, a
                    ' stored 0 is read again on every access, and a non-numeric value makes
                    ' Integer.Parse throw.
                    _defaultCommandTimeout = Integer.Parse(Registr.CtiSpolReg("QueryTimeout", "60", "Login"))
                End If
				Return _defaultCommandTimeout
			End Get
		End Property
		Public ReadOnly Property Transaction() As TransactionCounter
			Get
				Return _transaction
			End Get
		End Property

        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me._disposedValue Then
                If disposing Then
                    ' Closes and drops the connection, user and schema; Connection is Nothing
                    ' afterwards, so the execute methods fail from then on.
                    If (_connection IsNot Nothing) Then _connection.Close()
                    _connection = Nothing
                    _dbUser = String.Empty
                    _schema = Nothing
                End If
            End If
            Me._disposedValue = True
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        Private _databaseType As SpojeniDb.ESupportedProviders
        Private _dbUser As String
        Private _connection As OleDbConnection
        Private _schema As DatabaseSchema
        Private _defaultCommandTimeout As Integer
        Private _transaction As TransactionCounter
#Region "IDisposable Support"
        Private _disposedValue As Boolean = False ' K zjištění nadbytečných volání
#End Region
    End Class
End Namespace

' Tracks nested transaction requirements on one OleDbConnection. A real transaction starts only at
' the outermost level and is committed only when that level ends. Each RequireTransaction raises
' the count. Commit and Rollback compare the requirement's NestingLevel with the count, so levels
' must end innermost first. A rollback at any level marks the whole transaction as rolled back,
' and later commits at outer levels throw. ConnectionOpenerWithPreviousState is created at the
' outermost level and closes the connection when that level ends.
Imports System.Data.OleDb

Namespace Data
Public Class TransactionCounter
    Private _connection As OleDbConnection
    Private _opener As ConnectionOpenerWithPreviousState
    Private _count As Integer = 0
    Private _isRollingBack As Boolean = False
    Private _currentTransaction As OleDbTransaction

    Public ReadOnly Property Count As Integer
        Get
            Return _count
        End Get
    End Property

    Public ReadOnly Property IsInTransaction As Boolean
        Get
            Return _currentTransaction IsNot Nothing
        End Get
    End Property

    Public ReadOnly Property IsRollingBack As Boolean
        Get
            Return _isRollingBack
        End Get
    End Property

    Public ReadOnly Property CurrentTransaction As OleDbTransaction
        Get
            Return _currentTransaction
        End Get
    End Property

    Public ReadOnly Property DefaultIsolationLevel As IsolationLevel
        Get
            Return IsolationLevel.ReadCommitted
        End Get
    End Property

    Public Function RequireTransaction() As TransactionRequirement
        Return RequireTransaction(DefaultIsolationLevel)
    End Function

    Public Function RequireTransaction(ByVal isolation As IsolationLevel) As TransactionRequirement
        ' A nested requirement may ask for the same or a lower isolation level, but not a higher
        ' one. For example, ReadCommitted followed by Serializable throws. The check runs before
        ' the count changes, so a rejected request leaves the state untouched.
        throwIfCurrentTransactionIsNotAtLowerLevel(isolation)
        beginTransactionIfNecessary(isolation)

        Return New TransactionRequirement(Me, isolation)
    End Function

    Private Sub throwIfCurrentTransactionIsNotAtLowerLevel(ByVal isolation As IsolationLevel)
        If IsInTransaction AndAlso _currentTransaction.IsolationLevel < isolation Then
            Throw New InvalidOperationException(String.Format("Cannot increase isolation from {0} to {1}.", _
                                                              _currentTransaction.IsolationLevel.ToString(), _
                                                              isolation.ToString()))
        End If
    End Sub

    Private Sub beginTransactionIfNecessary(ByVal isolation As IsolationLevel)
        _count += 1

        ' Only the first level opens the connection and begins the transaction. If either step
        ' fails, the count is restored and the connection closed, so the counter stays usable.
        If _count = 1 Then
            _opener = New ConnectionOpenerWithPreviousState(_connection)
            Try
                _opener.OpenIfIsNotOpen()

                _currentTransaction = _connection.BeginTransaction(isolation)
            Catch
                _count -= 1
                _opener.CloseIfWasOpenHere()
                Throw
            End Try
        End If
    End Sub

    Friend Sub Commit(ByVal requirement As TransactionRequirement)
        If requirement Is Nothing Then
            Throw New ArgumentNullException("requirement")
        End If

        If IsInTransaction = False Then
            Throw New InvalidOperationException("Transaction is not started.")
        End If

        If IsRollingBack Then
            Throw New InvalidOperationException("Transaction was rolled back.")
        End If

        ' With two open requirements the count is 2. Ending a requirement whose NestingLevel is 1
        ' at that point throws.
        If requirement.NestingLevel <> _count Then
            Throw New InvalidOperationException(String.Format("Expected transaction with NestingLevel {0}, byt was {1}", _count, requirement.NestingLevel))
        End If

        commitTransactionIfNecessary()
    End Sub

    Private Sub commitTransactionIfNecessary()
        ' Inner levels only decrement the count. At the outermost level, a failed Commit lowers
        ' the count in Catch, and Finally clears the transaction, so the count returns to 0 either
        ' way.
        If _count = 1 Then
            Try
                _currentTransaction.Commit()
            Catch
                _count -= 1
                Throw
            Finally
                clearTransactionAndConnection()
            End Try
        End If

        _count -= 1
    End Sub

    Friend Sub Rollback(ByVal requirement As TransactionRequirement)
        If requirement Is Nothing Then
            Throw New ArgumentNullException("requirement")
        End If

        If IsInTransaction = False Then
            Throw New InvalidOperationException("Transaction is not started.")
        End If

        If requirement.NestingLevel <> _count Then
            Throw New InvalidOperationException(String.Format("Expected transaction with NestingLevel {0}, byt was {1}", _count, requirement.NestingLevel))
        End If

        ' The first rollback, at any level, rolls back the real transaction at once. Rollbacks at
        ' outer levels afterwards only unwind the count.
        If IsInTransaction And _isRollingBack = False Then
            _currentTransaction.Rollback()
            _isRollingBack = True
        End If

        ' The flag is reset only when the outermost level ends, so the next transaction starts
        ' without it.
        If _count = 1 Then
            clearTransactionAndConnection()
            _isRollingBack = False
        End If

        _count -= 1
    End Sub

    Private Sub clearTransactionAndConnection()
        _currentTransaction = Nothing
        _opener.CloseIfWasOpenHere()
    End Sub

    Public Sub New(ByVal connection As OleDbConnection)
        If connection Is Nothing Then
            Throw New ArgumentNullException("connection")
        End If

        _connection = connection
    End Sub
End Class
End Namespace

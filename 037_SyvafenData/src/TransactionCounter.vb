' Counts nested transaction requests on one OleDb connection so that only the outermost request
' opens a real transaction. Each RequireTransaction increments Count and returns a
' TransactionRequirement whose NestingLevel is the new count. Commits and rollbacks must come back
' in reverse order, because each checks that level against Count. The first request opens the
' connection if needed and begins the transaction; the last release commits or clears it and
' closes the connection only if it was opened here. A rollback at any level rolls back the real
' transaction at once and makes every outer commit throw.
Imports System.Data.OleDb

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
            Return Not _currentTransaction Is Nothing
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

    Public Function RequireTransaction(isolation As IsolationLevel) As TransactionRequirement
        ' This check runs before Count changes, so a refused request leaves the counter as it was.
        throwIfCurrentTransactionIsNotAtLowerLevel(isolation)
        beginTransactionIfNecessary(isolation)

        Return New TransactionRequirement(Me, isolation)
    End Function

    Private Sub throwIfCurrentTransactionIsNotAtLowerLevel(isolation As IsolationLevel)
        If IsInTransaction Then
            ' Compares the enum's numeric values. With ReadCommitted open, asking for Serializable
            ' throws, while asking for ReadUncommitted is accepted and joins the existing
            ' ReadCommitted transaction.
            If _currentTransaction.IsolationLevel < isolation Then
                Throw New InvalidOperationException(String.Format("Cannot increase isolation from {0} to {1}.",
                                                                  _currentTransaction.IsolationLevel.ToString,
                                                                  isolation.ToString))
            End If
        End If
    End Sub

    Private Sub beginTransactionIfNecessary(isolation As IsolationLevel)
        ' Incremented first so the requirement built afterwards sees the new depth: the outer
        ' request gets NestingLevel 1, a nested one 2.
        _count += 1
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

    Friend Sub Commit(requirement As TransactionRequirement)
        If requirement Is Nothing Then
            Throw New ArgumentNullException("requirement")
        End If
        If Not IsInTransaction Then
            Throw New InvalidOperationException("Transaction is not started.")
        End If
        If IsRollingBack Then
            Throw New InvalidOperationException("Transaction was rolled back.")
        End If
        If Not requirement.NestingLevel = _count Then
            Throw New InvalidOperationException(String.Format("Expected transaction with NestingLevel {0}, byt was {1}", _count, requirement.NestingLevel))
        End If
        commitTransactionIfNecessary()
    End Sub


    Private Sub commitTransactionIfNecessary()
        ' Only the outermost level commits for real; inner levels just decrement Count. If the
        ' commit fails, Count is still decremented and Finally clears the transaction and
        ' connection before the exception propagates.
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

    Friend Sub Rollback(requirement As TransactionRequirement)
        If requirement Is Nothing Then
            Throw New ArgumentNullException("requirement")
        End If
        If Not IsInTransaction Then
            Throw New InvalidOperationException("Transaction is not started.")
        End If
        If Not requirement.NestingLevel = _count Then
            Throw New InvalidOperationException(String.Format("Expected transaction with NestingLevel {0}, byt was {1}", _count, requirement.NestingLevel))
        End If
        ' Only the first rollback at any depth reaches the database; later levels see the flag and
        ' just unwind Count.
        If IsInTransaction And Not _isRollingBack Then
            _currentTransaction.Rollback()
            _isRollingBack = True
        End If
        ' At the outermost level the state resets, so the next RequireTransaction starts a fresh
        ' transaction with the flag cleared.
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

    Public Sub New(connection As OleDbConnection)
        If connection Is Nothing Then
            Throw New ArgumentNullException("connection")
        End If
        _connection = connection
    End Sub
End Class

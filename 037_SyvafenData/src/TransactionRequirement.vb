''' <summary>
''' Represents one nesting level handed out by TransactionCounter and serves as the handle through
''' which that level is committed or rolled back. Commit and Rollback share one guard that allows a
''' single successful call and then drops the owner reference. Disposing a requirement that was
''' neither committed nor rolled back rolls it back, so a Using block that exits without Commit
''' undoes its work.
''' </summary>
Public Class TransactionRequirement
    Implements IDisposable
    Private _alreadyExecuted As Boolean = False

    Private Delegate Sub ownersMethod()

    Private _owner As TransactionCounter
    Private _isolation As IsolationLevel
    Private _nestingLevel As Integer

#Region " Getters "
    Public ReadOnly Property Owner As TransactionCounter
        Get
            Return _owner
        End Get
    End Property

    Public ReadOnly Property Isolation As IsolationLevel
        Get
            Return _isolation
        End Get
    End Property

    Public ReadOnly Property NestingLevel As Integer
        Get
            Return _nestingLevel
        End Get
    End Property
#End Region

    Public Sub Commit()
        executeOwnersMethod(AddressOf executeOwnerCommit)
    End Sub

    Public Sub Rollback()
        executeOwnersMethod(AddressOf executeOwnerRollback)
    End Sub


    Private Sub executeOwnersMethod(method As ownersMethod)
        If _alreadyExecuted Then
            Throw New InvalidOperationException("Commit or Rollback was execvuted already.")
        End If
        ' The call is marked as done before the owner runs, so a second call throws. When the
        ' owner refuses because a level has rolled back (a Commit after an inner Rollback), this
        ' level is still open: the mark is taken back, so Rollback or Dispose rolls it back.
        markExecuted()
        Try
            method.Invoke()
        Catch When _owner.IsRollingBack AndAlso _owner.IsInTransaction
            _alreadyExecuted = False
            Throw
        End Try
        ' Reached only when the owner accepted the call; afterwards Owner returns Nothing.
        releaseOwner()
    End Sub

    Private Sub executeOwnerCommit()
        _owner.Commit(Me)
    End Sub

    Private Sub executeOwnerRollback()
        _owner.Rollback(Me)
    End Sub

    Private Sub markExecuted()
        _alreadyExecuted = True
    End Sub

    Private Sub releaseOwner()
        _owner = Nothing
    End Sub

    Public Sub New(owner As TransactionCounter)
        Me.New(owner, owner.DefaultIsolationLevel)
    End Sub

    Public Sub New(owner As TransactionCounter, newIsolation As IsolationLevel)
        If owner Is Nothing Then
            Throw New ArgumentNullException("owner")
        End If
        _owner = owner
        ' Captures the owner's Count at construction. TransactionCounter builds this after
        ' incrementing, so the value equals the depth this handle must close.
        _nestingLevel = _owner.Count
        _isolation = newIsolation
    End Sub

#Region " IDisposable Support "
    Private disposedValue As Boolean = False

    Protected Overridable Sub Dispose(disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                ' If a Commit or Rollback failed for any reason other than the rolled-back case,
                ' the mark stays set and no rollback is attempted here.
                If Not _alreadyExecuted Then
                    Rollback()
                End If
            End If
        End If
        Me.disposedValue = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

End Class

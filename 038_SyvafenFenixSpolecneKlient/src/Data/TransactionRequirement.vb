' Represents one requested level of a TransactionCounter transaction and finishes it at most once.
' Commit or Rollback forwards to the owner with this instance, then releases the owner so that
' Owner becomes Nothing. Disposing an instance that was never committed or rolled back rolls it
' back, so a Using block that ends without Commit undoes its work.
Imports System.Data.OleDb

Namespace Data
	Public Class TransactionRequirement
        Implements IDisposable

        Public ReadOnly Property Owner() As TransactionCounter
            Get
                Return _owner
            End Get
        End Property
        Public ReadOnly Property Isolation() As IsolationLevel
            Get
                Return _isolation
            End Get
        End Property
        Public ReadOnly Property NestingLevel() As Integer
            Get
                Return _nestingLevel
            End Get
        End Property


        Public Sub Commit()
            executeOwnersMethod(AddressOf executeOwnerCommit)
        End Sub
        Public Sub Rollback()
            executeOwnersMethod(AddressOf executeOwnerRollback)
        End Sub

        Private Sub executeOwnersMethod(ByVal method As ownersMethod)
            ' A second Commit or Rollback on the same instance throws InvalidOperationException.
            If _alreadyExecuted Then Throw New InvalidOperationException("Commit or Rollback was execvuted already.")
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
            ' Reached only on success, after which Owner is Nothing.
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

        ' IDisposable
        Protected Overridable Sub Dispose(ByVal disposing As Boolean)
            If Not Me.disposedValue Then
                If disposing Then
                    ' Only an unfinished level is rolled back; after a successful Commit or
                    ' Rollback, Dispose does nothing more.
                    If (Not _alreadyExecuted) Then
                        Me.Rollback()
                    End If
                End If
            End If
            Me.disposedValue = True
        End Sub
        Public Sub Dispose() Implements IDisposable.Dispose
            Dispose(True)
            GC.SuppressFinalize(Me)
        End Sub

        ''' <summary>
        ''' Lets Commit and Rollback share the once-only guard and the error handling in
        ''' executeOwnersMethod.
        ''' </summary>
        Private Delegate Sub ownersMethod()

        Public Sub New(ByVal owner As TransactionCounter)
            Me.New(owner, owner.DefaultIsolationLevel)
        End Sub

        Public Sub New(ByVal owner As TransactionCounter, ByVal newIsolation As IsolationLevel)
            If (owner Is Nothing) Then Throw New ArgumentNullException("owner")
            _owner = owner
            ' NestingLevel records the owner's Count at the moment this object is built.
            _nestingLevel = _owner.Count
            _isolation = newIsolation
        End Sub


        ''' <summary>
        ''' True while a Commit or Rollback is running or done, and Dispose reads it to decide
        ''' whether to roll back.
        ''' </summary>
        Private _alreadyExecuted As Boolean = False
        Private _owner As TransactionCounter
        Private _isolation As IsolationLevel
        Private _nestingLevel As Integer

        ' IDisposable
        Private disposedValue As Boolean = False        ' To detect redundant calls

	End Class
End Namespace

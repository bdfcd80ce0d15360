' Opens an OLE DB connection only if it is closed, and later closes it only when this instance
' opened it, so a connection that was already open is left to its owner.
Imports System.Data.OleDb

Namespace Data
	Public Class ConnectionOpenerWithPreviousState

		Public ReadOnly Property ElapsedTime() As TimeSpan
			Get
				' Zero ticks mean nothing was opened here or it has been closed again, so the span
				' is zero.
				If _openTicks = 0 Then Return New TimeSpan(0)

				Return New TimeSpan(Now.Ticks - _openTicks)
			End Get
		End Property
		Public Sub OpenIfIsNotOpen()
			_shouldClose = False

			If _connection.State = ConnectionState.Open Then Return

			_shouldClose = True
			_connection.Open()
			_openTicks = Now.Ticks
		End Sub
		Public Sub CloseIfWasOpenHere()
			If Not _shouldClose Then Return

			_connection.Close()
			_openTicks = 0
		End Sub

        Public Sub New(ByVal connection As OleDbConnection)
            If (connection Is Nothing) Then Throw New ArgumentNullException("connection")

            _connection = connection
        End Sub

		Private _connection As OleDbConnection
		Private _shouldClose As Boolean = False
		Private _openTicks As Long

	End Class

End Namespace

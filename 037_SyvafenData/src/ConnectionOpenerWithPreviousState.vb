' Opens a shared OleDbConnection only when it is not already open, and later closes it only if
' this instance opened it, so an outer caller's open connection is left alone. Call
' OpenIfIsNotOpen before CloseIfWasOpenHere.
Imports System.Data.OleDb

Public Class ConnectionOpenerWithPreviousState
	Private _connection As OleDbConnection
	Private _shouldClose As Boolean = False
	Private _openTicks As Long

	Public ReadOnly Property ElapsedTime() As TimeSpan
		Get
			' Zero means this instance did not open the connection or has already closed it, so
			' the elapsed span is zero.
			If _openTicks = 0 Then
				Return New TimeSpan(0)
			End If
			Return New TimeSpan(Now.Ticks - _openTicks)
		End Get
	End Property

	Public Sub OpenIfIsNotOpen()
		_shouldClose = False
		If _connection.State = ConnectionState.Open Then
			Return
		End If
		_shouldClose = True
		_connection.Open()
		_openTicks = Now.Ticks
	End Sub
	Public Sub CloseIfWasOpenHere()
		If Not _shouldClose Then
			Return
		End If
		_connection.Close()
		_openTicks = 0
	End Sub

	Public Sub New(ByVal connection As OleDbConnection)
		If connection Is Nothing Then
			Throw New ArgumentNullException("connection")
		End If
		_connection = connection
	End Sub
End Class

' Wraps a query's DataTable and exposes only its first row: IsEmpty reports the no-row case, and
' Row returns Nothing then. Disposing a FirstRow disposes the wrapped table.
Imports System.Data

Public Class FirstRow
	Implements IDisposable

	Private _data As DataTable

	Public ReadOnly Property IsEmpty() As Boolean
		Get
			Return _data.Rows.Count = 0
		End Get
	End Property
	Public ReadOnly Property Row() As DataRow
		Get
			If IsEmpty Then
				Return Nothing
			End If

			Return _data.Rows(0)
		End Get
	End Property

	Public Function RowValue(ByVal columnName As String) As DatabaseValue
		' Indexes the first row by column name, so at least one row must exist; a DBNull cell
		' gives a DatabaseValue whose IsNull is True.
		Return New DatabaseValue(Row(columnName))
	End Function

	Public Sub New()
		Me.New(New DataTable)
	End Sub
	Public Sub New(ByVal data As DataTable)
		If data Is Nothing Then
			Throw New ArgumentNullException("data")
		End If
		_data = data
	End Sub

	Private disposedValue As Boolean = False

	Protected Overridable Sub Dispose(ByVal disposing As Boolean)
		If Not Me.disposedValue Then
			If disposing Then
				_data.Dispose()
			End If
		End If
		Me.disposedValue = True
	End Sub

#Region " IDisposable Support "
	Public Sub Dispose() Implements IDisposable.Dispose
		Dispose(True)
		GC.SuppressFinalize(Me)
	End Sub
#End Region
End Class

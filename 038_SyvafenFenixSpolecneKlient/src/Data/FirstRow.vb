Namespace Data
''' <summary>
''' Exposes only the first row of a DataTable. Dispose also disposes the table passed in.
''' </summary>
Public Class FirstRow
    Implements IDisposable

    Private _data As DataTable

    Public ReadOnly Property IsEmpty As Boolean
        Get
            Return _data.Rows.Count = 0
        End Get
    End Property

    Public ReadOnly Property Row As DataRow
        Get
            ' An empty table gives Nothing here instead of throwing.
            If IsEmpty Then
                Return Nothing
            End If

            Return _data.Rows(0)
        End Get
    End Property

    Public Function RowValue(ByVal columnName As String) As DatabaseValue
        ' On an empty table Row is Nothing, so this throws; check IsEmpty first. An unknown column
        ' name also throws.
        Return New DatabaseValue(Row(columnName))
    End Function

    Public Sub New()
        Me.New(New DataTable())
    End Sub

    Public Sub New(ByVal data As DataTable)
        If data Is Nothing Then
            Throw New ArgumentNullException("data")
        End If

        _data = data
    End Sub

    Private disposedValue As Boolean = False        ' To detect redundant calls

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                _data.Dispose()
            End If
        End If
        Me.disposedValue = True
    End Sub

    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

End Class
End Namespace

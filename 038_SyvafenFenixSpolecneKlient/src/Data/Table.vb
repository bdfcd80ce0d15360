' Represents a named table and runs count and maximum queries on it through Connector.Database.
' The row count starts at the sentinel -1 and is queried on the first read of RowCount or IsEmpty.
' It then stays cached even if rows change, so callers must call Refresh after changing the table.
' The table name and column names go into the SQL unquoted.
Namespace Data
Public Class Table
    Private Const _rowCountRequiresRecalculate As Integer = -1

    Private _name As String
    Private _rowCount As Integer

    Public ReadOnly Property Name As String
        Get
            Return _name
        End Get
    End Property

    Public ReadOnly Property RowCount As Integer
        Get
            If _rowCount = _rowCountRequiresRecalculate Then
                ' ExecuteScalarValue returns a DatabaseValue, and ToInt32 turns a DBNull result
                ' into 0.
                _rowCount = Connector.Database.ExecuteScalarValue(buildRowsCountSql()).ToInt32()
            End If

            Return _rowCount
        End Get
    End Property

    Private Function buildRowsCountSql() As String
        Return String.Format("SELECT COUNT(*) FROM {0}", _name)
    End Function

    Public ReadOnly Property IsEmpty As Boolean
        Get
            Return RowCount = 0
        End Get
    End Property

    Public Function Max(ByVal columnName As String) As DatabaseValue
        If String.IsNullOrEmpty(columnName) Then
            Throw New ArgumentNullException("columnName")
        End If

        Return Connector.Database.ExecuteScalarValue(buildSelectMax(columnName))
    End Function

    Private Function buildSelectMax(ByVal columnName As String) As String
        Return String.Format("SELECT MAX({0}) FROM {1}", columnName, _name)
    End Function

    Public Sub Refresh()
        _rowCount = _rowCountRequiresRecalculate
    End Sub

    Public Sub New(ByVal name As String)
        If String.IsNullOrEmpty(name) Then
            Throw New ArgumentNullException("name")
        End If

        _name = name
        _rowCount = _rowCountRequiresRecalculate
    End Sub
End Class
End Namespace

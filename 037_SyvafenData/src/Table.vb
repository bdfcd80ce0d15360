''' <summary>
''' Wraps one named table of a Database for simple scalar queries. The row count is fetched lazily
''' and cached until Refresh marks it stale, and IsEmpty reads through that cache.
''' </summary>
Public Class Table

    ''' <summary>
    ''' Marks the cached count as stale; a real COUNT(*) is never negative, so -1 cannot be mistaken
    ''' for a count.
    ''' </summary>
    Private Const _rowCountRequiresRecalculate As Integer = -1

    Private _db As Database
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
                ' The first read after construction or Refresh runs SELECT COUNT(*) FROM the name.
                ' Later reads return the cached value even if rows change.
                _rowCount = _db.ExecuteScalarValue(buildRowsCountSql).ToInt32
            End If
            Return _rowCount
        End Get
    End Property

    Private Function buildRowsCountSql() As String
        ' The name is inserted exactly as given, so a schema-qualified or quoted name passes
        ' straight into the SQL.
        Return String.Format("SELECT COUNT(*) FROM {0}", _name)
    End Function

    Public ReadOnly Property IsEmpty As Boolean
        Get
            Return RowCount = 0
        End Get
    End Property

    Public Function Max(columnName As String) As DatabaseValue
        ' An empty name is rejected too, with ArgumentNullException.
        If String.IsNullOrEmpty(columnName) Then
            Throw New ArgumentNullException("columnName")
        End If
        Return _db.ExecuteScalarValue(buildSelectMax(columnName))
    End Function

    Private Function buildSelectMax(columnName As String) As String
        Return String.Format("SELECT MAX({0}) FROM {1}", columnName, _name)
    End Function

    Public Sub Refresh()
        _rowCount = _rowCountRequiresRecalculate
    End Sub

    Public Sub New(db As Database, name As String)
        If String.IsNullOrEmpty(name) Then
            Throw New ArgumentNullException("name")
        End If
        If db Is Nothing Then
            Throw New ArgumentNullException("db")
        End If
        _db = db
        _name = name
        _rowCount = _rowCountRequiresRecalculate
    End Sub
End Class

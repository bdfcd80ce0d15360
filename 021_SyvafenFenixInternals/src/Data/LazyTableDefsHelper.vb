' A DataTable subclass constructed from a table name, plus a plain list of such tables.
Namespace Data
''' <summary>DataTable definice (DataSet nikoliv databáze)</summary>
Public Class LazyTableDefHelper
    Inherits DataTable
    Public Sub New(tableName As String)
        MyBase.New(tableName)
    End Sub
End Class

Public Class LazyTableDefsHelper
    Inherits List(Of LazyTableDefHelper)
End Class
End Namespace

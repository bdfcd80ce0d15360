' Serves two uses. Shared helpers turn database values into plain values with defaults: 0, an
' empty string, or the NEZADANE_DATUM date for Nothing or DBNull. Other shared helpers run SQL on
' fresh connections taken from ConnectionKeeper.ConnString or from a given string. The instance
' part wraps one non-Nothing value, where DBNull means null. Each query helper opens, uses and
' disposes its own connection, so it does not join a Database transaction.
Imports System.Data.OleDb

Public Class DbVal
    Public Shared Function ToInt(ByVal value As Object) As Integer
        If value Is Nothing Then Return 0
        ' A non-numeric value such as "abc" returns 0 instead of throwing, and DBNull is
        ' non-numeric too, so it already returns here; "12.7" converts to 13.
        If Not IsNumeric(value) Then Return 0
        If value Is System.DBNull.Value Then Return 0
        Return CType(value, Integer)
    End Function

    Public Shared Function ToShort(ByVal value As Object) As Short
        If value Is Nothing Then Return 0
        If Not IsNumeric(value) Then Return 0
        If value Is System.DBNull.Value Then Return 0
        ' Values outside the Short range, such as 40000, pass IsNumeric and then throw
        ' OverflowException on conversion.
        Return CType(value, Short)
    End Function

    Public Shared Function ToDec(ByVal value As Object) As Decimal
        If value Is Nothing Then Return 0
        If Not IsNumeric(value) Then Return 0
        If value Is System.DBNull.Value Then Return 0
        Return CType(value, Decimal)
    End Function

    Public Shared Function ToStr(ByVal value As Object) As String
        If value Is Nothing Then Return ""
        If value Is System.DBNull.Value Then Return ""
        ' Surrounding spaces are trimmed, so " ab " becomes "ab".
        Return Trim(value.ToString)
    End Function

    ''' <summary>
    ''' This is the date ToDate returns when there is no value.
    ''' </summary>
    Public Const NEZADANE_DATUM As Date = #1/1/1753#

    Public Shared Function ToDate(ByVal value As Object) As Date
        If value Is Nothing Then Return NEZADANE_DATUM
        If value Is System.DBNull.Value Then Return NEZADANE_DATUM
        ' Any other value is converted implicitly, so a value that is not a date throws an invalid
        ' cast.
        Return value
    End Function


    Public Shared Function ToNullDate(ByVal value As Object) As System.Nullable(Of Date)
        If value Is System.DBNull.Value Then Return Nothing
        Return CType(value, Date)
    End Function

    Public Shared Function dejVysledekDotazu(ByVal sqlDotaz As String) As Object
        Dim RetValue As Object = Nothing
        Using objCon As New OleDbConnection(ConnectionKeeper.ConnString)
            objCon.Open()
            Using objCmd As New OleDbCommand(sqlDotaz, objCon)
                ' ExecuteScalar returns the first column of the first row, Nothing when there are
                ' no rows, and DBNull.Value for a database null, passed through unchanged.
                RetValue = objCmd.ExecuteScalar()
            End Using
            objCon.Close()
        End Using
        Return RetValue
    End Function

    Public Shared Function dejVysledekDotazuNonScalar(ByVal sqlDotaz As String, Optional ByVal MaxRadku As Integer = 999999999, Optional ByRef pocetVracenych As Integer = 0) As String
        Dim RetValue As String = ""
        pocetVracenych = 0
        Using objCon As New OleDbConnection(ConnectionKeeper.ConnString)
            objCon.Open()
            Using objCmd As New OleDbCommand(sqlDotaz, objCon)
                Using dr As OleDbDataReader = objCmd.ExecuteReader
                    While dr.Read
                        ' With MaxRadku 2 and rows a, b, c, the text becomes "a; b; " and " atd."
                        ' is added once at the third row, giving "a; b;  atd."; pocetVracenych
                        ' still counts every row, here 3.
                        If pocetVracenych < MaxRadku Then
                            RetValue = RetValue & Trim(dr(0).ToString) & "; "
                        ElseIf pocetVracenych = MaxRadku Then
                            RetValue = RetValue & " atd."
                        End If
                        pocetVracenych = pocetVracenych + 1
                    End While
                End Using
            End Using
            ' Removes the trailing separator when the limit was not reached, so "a; b; " becomes
            ' "a; b".
            If RetValue.EndsWith("; ") Then
                RetValue = Left(RetValue, Len(RetValue) - 2)
            End If
            objCon.Close()
        End Using
        Return RetValue
    End Function

    Public Shared Function vraciRadky(ByVal sqlDotaz As String) As Boolean
        Dim RetValue As Boolean = False
        Using objCon As New OleDbConnection(ConnectionKeeper.ConnString)
            objCon.Open()
            Using objCmd As New OleDbCommand(sqlDotaz, objCon)
                Using dr As OleDbDataReader = objCmd.ExecuteReader
                    While dr.Read
                        RetValue = True
                        ' Stops after the first row, because only whether any row exists matters.
                        Exit While
                    End While
                End Using
            End Using
            objCon.Close()
        End Using
        Return RetValue
    End Function

    Public Shared Sub VypisSelectDoGridu(ByVal dgv As System.Windows.Forms.DataGridView, ByVal sqlDotaz As String, ByVal connStr As String)
        Dim bsList As New BindingSource
        Cursor.Current = Cursors.WaitCursor
        dgv.DataSource = Nothing
        dgv.AutoGenerateColumns = True
        dgv.AllowUserToResizeRows = False
        dgv.RowHeadersWidthSizeMode = DataGridViewRowHeadersWidthSizeMode.AutoSizeToAllHeaders
        dgv.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
        Using objCon As New OleDbConnection(connStr)
            objCon.Open()
            Using objCmd As New OleDbCommand(sqlDotaz, objCon)
                Using dr As OleDbDataReader = objCmd.ExecuteReader
                    Dim dtList As New DataTable
                    ' DataTable.Load copies all rows, so the grid stays bound after the reader and
                    ' connection are closed.
                    dtList.Load(dr)
                    bsList.DataSource = dtList
                    dgv.DataSource = bsList
                End Using
            End Using
            objCon.Close()
        End Using
        Cursor.Current = Cursors.Default
    End Sub

    Public Shared Sub VypisSelectDoComba(ByVal cbo As System.Windows.Forms.ComboBox, ByVal sqlDotaz As String, ByVal prvniPolozka As String, ByVal connStr As String)
        Dim bsList As New BindingSource
        Cursor.Current = Cursors.WaitCursor
        cbo.Items.Clear()
        ' The optional first item is added before the query rows, and it is the item that
        ' SelectedIndex 0 then selects.
        If prvniPolozka.Length > 0 Then
            cbo.Items.Add(prvniPolozka)
        End If
        Using objCon As New OleDbConnection(connStr)
            objCon.Open()
            Using objCmd As New OleDbCommand(sqlDotaz, objCon)
                Using dr As OleDbDataReader = objCmd.ExecuteReader
                    While dr.Read
                        cbo.Items.Add(dr(0).ToString)
                    End While
                End Using
            End Using
            objCon.Close()
        End Using
        If cbo.Items.Count > 0 Then
            cbo.SelectedIndex = 0
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' A shared instance holding DBNull, so IsNull is True and ToString returns an empty string.
    ''' </summary>
    Private Shared _empty As New DbVal
    Public Shared ReadOnly Property Empty() As DbVal
        Get
            Return _empty
        End Get
    End Property

    Public Property Value() As Object
        Get
            Return _value
        End Get
        Set(ByVal value As Object)
            ' Nothing is rejected here; a database null is represented by DBNull.Value instead.
            If value Is Nothing Then Throw New ArgumentNullException("value")

            _value = value
        End Set
    End Property
    Private _value As Object

    Public Overrides Function ToString() As String
        If (IsNull()) Then Return String.Empty

        Return Convert.ToString(_value)
    End Function

    Public Function ToInt32() As Int32
        ' Returning Nothing from an Int32 function gives 0, so a null reads as 0, the same as a
        ' stored 0.
        If (IsNull()) Then Return Nothing

        Return Convert.ToInt32(_value)
    End Function

    Public Function ToDecimal() As Decimal
        ' In the same way, a null becomes 0 as a Decimal.
        If (IsNull()) Then Return Nothing

        Return Convert.ToDecimal(_value)
    End Function

    Public Function IsNull() As Boolean
        Return DBNull.Value.Equals(_value)
    End Function

    Public Sub New()
        Me.New(DBNull.Value)
    End Sub

    Public Sub New(ByVal value As Object)
        Me.Value = value
    End Sub
End Class

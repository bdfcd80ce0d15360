' Bundles the width, alignment, header text, visibility and cell format to apply to one grid
' column.
Imports System.Windows.Forms
Public Structure DataGridWiewColumnHeaderParams
    Public Width As Integer
    Public Alignment As DataGridViewContentAlignment
    Public HeaderText As String
    Public Visible As Boolean
    Public DefaultCellStyleFormat As String
End Structure

' Stateless helpers for a DataGridView that is passed in. They add a text column bound to a data
' property and find the first row whose cell starts with typed text. They can also move the
' current cell away and back to the top-left cell. Two of them format the selection count and the
' current position as short status text. The methods do not call each other, so they can be used
' in any order.
Imports System.Windows.Forms

Public Module UiTools
    '==============================
    'ROUTINY ZNOVUPOUZITELNEJ
    '==============================
    Public Sub PridejSloupec(ByVal dgv As System.Windows.Forms.DataGridView, _
        ByVal Nazev As String, ByVal Properta As String, ByVal Sirka As Integer, _
        ByVal Zarovnani As DataGridViewContentAlignment, Optional ByVal Viditelny As Boolean = True)
        '------------------------------------------------------
        Dim sloupec As New DataGridViewTextBoxColumn
        With sloupec
            .Name = Nazev
            .DataPropertyName = Properta
            .Width = Sirka
            .DefaultCellStyle.Alignment = Zarovnani
        End With
        'nesmazat - povoluje měnit šířku směrem zleva doprava
        With dgv
            .Columns.Add(sloupec)
            .Columns(.Columns.Count - 1).Width = Sirka
            ' The column is added before its visibility is set, and a hidden column keeps its
            ' DataPropertyName binding.
            .Columns(.Columns.Count - 1).Visible = Viditelny
        End With
    End Sub

    ''' <summary>
    ''' Numeric input searches column slpNumericky and any other input searches slpStringovy. The
    ''' first match is selected, scrolled to the top and focused, and the function returns True.
    ''' Empty input returns False without scanning the rows.
    ''' </summary>
    Public Function NajdiVGridu(ByVal hledat As String, ByVal dgv As System.Windows.Forms.DataGridView, _
        ByVal slpNumericky As Short, ByVal slpStringovy As Short) As Boolean
        '------------------------------------------------------
        'vrací,zda nalezl
        Dim vysledek As Boolean = False
        'pouze když něco existuje hledá dál - v opačném případě by zbytečně prohledávalo abecedně první řádek
        'pozor na DBNull row.Cells(slp).Value.ToString
        If hledat.Length > 0 Then
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor
            'slpSloupecProHledani
            Dim slp As Short = slpStringovy
            ' E.g. "123" searches column slpNumericky, "Nov" searches slpStringovy.
            If IsNumeric(hledat) Then
                slp = slpNumericky
            End If
            For Each row As DataGridViewRow In dgv.Rows
                ' Convert.ToString turns Nothing and DBNull into "", so empty cells never match
                ' non-empty input. The match ignores case under the current culture.
                If Convert.ToString(row.Cells(slp).Value).StartsWith(hledat, StringComparison.CurrentCultureIgnoreCase) Then
                    'označí řádek
                    row.Selected = True
                    'nastaví do aktivní buňky
                    dgv.CurrentCell = row.Cells(slpStringovy)
                    'volba řádku při hledání - scroll
                    '3.2.2010 - zneprůhlednit scroll
                    dgv.FirstDisplayedScrollingRowIndex = row.Index
                    vysledek = True
                    dgv.Focus()
                    Exit For
                End If
            Next
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
        End If
        Return vysledek
    End Function

    ''' <summary>
    ''' Acts only on a bound grid with at least two rows and two columns. It moves the current cell
    ''' to row 1, column 1 and then back to the top-left cell, so the grid ends on its first row. In
    ''' every other case it does nothing.
    ''' </summary>
    Public Sub CukniGridem(ByRef dgv As DataGridView)
        With dgv
            If Not .DataSource Is Nothing Then
                If .Rows.Count > 1 AndAlso .Columns.Count > 1 Then
                    .CurrentCell = .Rows(1).Cells(1)
                    .CurrentCell = .Rows(0).Cells(0)
                End If
            End If
        End With
    End Sub

    Public Function DejPoctyRadku(ByVal dgv As DataGridView, Optional ByVal Lejbl As String = "vybráno") As String

        ' With 3 of 10 rows selected and the default label, this gives "(vybráno 3 z 10)".
        ' Rows.Count includes the new-row placeholder when the grid allows adding rows.
        Return "(" & Lejbl & " " & dgv.SelectedRows.Count & " z " & dgv.Rows.Count & ")"

    End Function

    Public Function DejPoziciRadku(ByVal dgv As DataGridView, Optional ByVal Lejbl As String = "pozice") As String
        ' With no current row the result is "". Otherwise the position is 1-based: row index 4 of
        ' 20 gives "5/20" with an empty label, or "(pozice 5 z 20)" with the default label.
        If IsNothing(dgv.CurrentRow) Then
            Return ""
        Else
            If Lejbl = "" Then
                Return (dgv.CurrentRow.Index + 1).ToString + "/" + dgv.Rows.Count.ToString
            Else
                Return "(" & Lejbl & " " & (dgv.CurrentRow.Index + 1).ToString & " z " & dgv.Rows.Count.ToString & ")"
            End If
        End If
    End Function

End Module

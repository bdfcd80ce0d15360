Friend Class Predicate(Of T1, T2)

End Class

Friend Module UiTools
    ''' <summary>
    ''' hlavně pro jedno rozsáhlé tab okno
    ''' </summary>
    ''' <param name="dgv"></param>
    ''' <param name="Nazev"></param>
    ''' <param name="Properta"></param>
    ''' <param name="Sirka"></param>
    ''' <param name="Zarovnani"></param>
    ''' <param name="Viditelny"></param>
    ''' <remarks></remarks>
    Friend Sub PridejSloupec(ByRef dgv As DataGridView, Nazev As String, Properta As String, Sirka As Integer, Optional Zarovnani As DataGridViewContentAlignment = DataGridViewContentAlignment.NotSet, Optional Viditelny As Boolean = True)
        Dim sloupec As New DataGridViewTextBoxColumn
        sloupec.Name = Nazev
        sloupec.DataPropertyName = Properta
        Sirka = Math.Max(Sirka, sloupec.MinimumWidth) ' as .NET raises a width below MinimumWidth (Mono throws)
        sloupec.Width = Sirka
        sloupec.DefaultCellStyle.Alignment = Zarovnani

        With dgv
            .Columns.Add(sloupec)
            ' The added column is the last one, so Count - 1 addresses it.
            .Columns(.Columns.Count - 1).Width = Sirka
            .Columns(.Columns.Count - 1).Visible = Viditelny
        End With
    End Sub
    Friend Sub SetFirstRow(ByRef dgv As DataGridView)
        ' Selects column 1, not 0, so at least two columns are needed; grids that cannot take
        ' focus are left alone.
        If dgv.CanFocus AndAlso dgv.Rows.Count > 0 And dgv.Columns.Count > 1 Then dgv.CurrentCell = dgv.Rows(0).Cells(1)
    End Sub
    Friend Sub SetSearchedRow(ByRef dgv As DataGridView, sloupec As Integer, hodnota As String, viditelnySloupec As Integer)
        If dgv.CanFocus AndAlso dgv.Rows.Count > 0 And dgv.Columns.Count > (sloupec - 1) Then
            For Each r As DataGridViewRow In dgv.Rows
                ' Exact, case-sensitive text match; only the first matching row is selected.
                If r.Cells(sloupec).Value.ToString = hodnota Then
                    dgv.CurrentCell = r.Cells(viditelnySloupec) 'hodí nemodrý kurzor na začátek řádku
                    Exit For 'nepokračuje jinde probíhalo dokola
                End If
            Next
        End If
    End Sub
End Module

''' <summary>
''' Shows the assemblies loaded in the current application domain in a grid with name, location, GAC
''' and runtime columns. The list is rebuilt when the form loads and whenever the GAC checkbox
''' changes, and the close button cancels the dialog.
''' </summary>
Public Class frmAssemblies

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmAssemblies_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        NaplnitSeznamAssemblies()
    End Sub

    Private Sub NaplnitSeznamAssemblies()
        Dim list As New List(Of Reflection.Assembly)
        Dim assemblies As Reflection.Assembly() = AppDomain.CurrentDomain.GetAssemblies
        For i As Integer = 0 To assemblies.Length - 1
            ' When the checkbox is cleared, assemblies from the global assembly cache are skipped;
            ' when it is checked, every loaded assembly is kept.
            If chkGAC.Checked Or Not assemblies(i).GlobalAssemblyCache Then
                list.Add(assemblies(i))
            End If
        Next
        ' A new list is bound on each refill, so the grid also picks up assemblies loaded since
        ' the last refill.
        dgvAssemblies.DataSource = list
        NastavitHlavicku()
    End Sub

    Private Sub NastavitHlavicku()
        With dgvAssemblies
            .AutoGenerateColumns = False
            .RowHeadersVisible = False
            ' Columns are cleared and added again on every refill, so toggling the checkbox never
            ' duplicates them.
            .Columns.Clear()
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
            UiTools.PridejSloupec(dgvAssemblies, "Plné jméno", "FullName", 200, , True)
            UiTools.PridejSloupec(dgvAssemblies, "Umístění", "Location", 200, , True)
            UiTools.PridejSloupec(dgvAssemblies, "GAC", "GlobalAssemblyCache", 40, DataGridViewContentAlignment.MiddleCenter, True)
            UiTools.PridejSloupec(dgvAssemblies, "Runtime", "ImageRuntimeVersion", 60, DataGridViewContentAlignment.MiddleCenter, True)
            .AllowUserToResizeColumns = True
        End With
    End Sub

    Private Sub chkGAC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkGAC.CheckedChanged
        NaplnitSeznamAssemblies()
    End Sub
End Class

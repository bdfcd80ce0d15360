' Opens the accounting statement form as a modal dialog for the given statement id, then disposes
' it.
Imports Syvafen.Fenix.Risre.Bussines

Public Class FormController

    Public Shared Sub UcetniVykazZobrazit(ByVal IdVykazu As Integer)

        Cursor.Current = Cursors.WaitCursor 'cursor "po dobu nacitani"

        Dim f As New frmUcetniVykaz(IdVykazu)
        f.ShowDialog()
        f.Dispose()

    End Sub

End Class

''' <summary>
''' Modal dialog that lists the database version history from sau_verzedb in a grid, newest change
''' first. The two query texts differ only in how aliases containing spaces or dots are quoted:
''' double quotes for Oracle, square brackets otherwise. The wait cursor set during loading is
''' cleared when the form activates. Escape cancels the dialog, and the plus, minus and page keys
''' change its opacity.
''' </summary>
Public Class frmHistorieDb
    Dim mEmbeddedResourcesHelper As New EmbeddedResourcesHelper

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        LoadPictures()

        ' Add any initialization after the InitializeComponent() call.
        Me.StartPosition = FormStartPosition.CenterParent
    End Sub

    Private Sub LoadPictures()
        Me.Icon = mEmbeddedResourcesHelper.GetResourceIconFromImage("Settings.png", 16)
    End Sub

    Private Sub frmHistorieDb_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub frmHistorieDb_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' Setting DialogResult on a form shown modally closes it.
        If e.KeyCode = Keys.Escape Then Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub frm_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Add Or e.KeyCode = Keys.PageUp Then Me.Opacity += 0.05
        ' Steps of 0.05; lowering stops once opacity is at or below 0.25, so the dialog cannot
        ' fade out completely.
        If (e.KeyCode = Keys.Subtract Or e.KeyCode = Keys.PageDown) AndAlso (Me.Opacity > 0.25) Then Me.Opacity -= 0.05
    End Sub
    Private Sub frmHistorieDb_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Wait cursor while the query fills the grid; the Activated handler sets it back to the
        ' default.
        Me.Cursor = Cursors.WaitCursor
        Me.Opacity = 1

        If ConnectionKeeper.JeOracle Then
            DbVal.VypisSelectDoGridu(Me.dgvHistorieDb, "SELECT verze AS Verze, datum_zmeny AS ""Dat.změny"", poznamka AS Poznámka, indikace AS Stav, upd_num AS ""Upd č."" FROM sau_verzedb ORDER BY datum_zmeny DESC", ConnectionKeeper.ConnString)
        Else
            DbVal.VypisSelectDoGridu(Me.dgvHistorieDb, "SELECT verze AS Verze, datum_zmeny AS [Dat.změny], poznamka AS Poznámka, indikace AS Stav, upd_num AS [Upd č.] FROM sau_verzedb ORDER BY datum_zmeny DESC", ConnectionKeeper.ConnString)
        End If


    End Sub
End Class

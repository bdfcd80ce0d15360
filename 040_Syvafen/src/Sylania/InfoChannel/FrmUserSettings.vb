' Lets the user choose which info-channel categories to watch, in a grid bound to a
' CategoryUserConfigList. InfoConnect must be set before the form loads, because both Load and
' Closed use its ConStrInfoChannel. Settings are loaded in Load and written back in Closed, so any
' way of closing the form saves them. The watch-off button can also shut down the info list
' through the same connection object.
Namespace Sylania.InfoChannel
''' <summary>
''' uživatelské nastavení
''' </summary>
Friend Class FrmUserSettings

    Private _infoConnect As Fenix.InfoChannel.FenixInfoConnect


    Private Sub FrmUserSettings_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        Me.Cursor = Cursors.WaitCursor
        ' Commits a checkbox edit that is still pending. Without this, the last click would not
        ' reach the bound list before saving.
        Me.dgvSelectCategories.EndEdit()

        ' The cast assumes DataSource is still the list assigned in Load.
        CategoryUserConfigList.SaveSettings(_infoConnect.ConStrInfoChannel, DirectCast(Me.dgvSelectCategories.DataSource, CategoryUserConfigList))

        Me.Cursor = Cursors.Default
    End Sub

    Private Sub FrmUserSettings_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' chceme zavřít okno po stisknutí klávesnice
        If Asc(e.KeyChar) = Keys.Escape Then Me.Close()

    End Sub

    Private Sub FrmUserSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With Me.dgvSelectCategories

            ' The column indexes below depend on the order of the list item's public properties:
            ' watch flag, category name, then a hidden value.
            .DataSource = CategoryUserConfigList.GetList(_infoConnect.ConStrInfoChannel)

            .AllowUserToResizeRows = False

            .Columns(0).HeaderText = "Sledovat"
            .Columns(0).Width = 67
            .Columns(0).Resizable = DataGridViewTriState.[False]

            .Columns(1).HeaderText = "Kategorie"
            .Columns(1).AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            .Columns(1).Resizable = DataGridViewTriState.[False]


            .Columns(2).Visible = False
        End With

    End Sub

    Private Sub BtnSetUserWatchOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSetUserWatchOff.Click
        ' The form closes only when SetUserWatchOff returns True. Close raises Closed, so the
        ' category settings are saved before CloseInfoList runs.
        If Me._infoConnect.SetUserWatchOff Then
            Me.Close()
            Me._infoConnect.CloseInfoList()
        End If
    End Sub


    Public Property InfoConnect() As Fenix.InfoChannel.FenixInfoConnect
        Get
            Return Me._infoConnect
        End Get
        Set(ByVal value As Fenix.InfoChannel.FenixInfoConnect)
            Me._infoConnect = value
        End Set
    End Property
End Class
End Namespace

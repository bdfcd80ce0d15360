Imports System.Text.RegularExpressions

Namespace Fenix.InfoChannel
    ''' <summary>
    ''' The list of the channel's messages (InfoChannelItemListGUI fills the grid: headings by age, unread
    ''' ones in bold), the text of the chosen message with its link, marking a message read or unread, and
    ''' the user's category settings.
    ''' </summary>
    Friend Class frmInfoList
        Inherits Form

        Friend WithEvents dgvList As New DataGridView()
        Friend WithEvents txtText As New TextBox()
        Friend WithEvents lnkMore As New LinkLabel()
        Friend WithEvents btnUnread As New Button()
        Friend WithEvents btnSettings As New Button()

        Friend Property InfoConnect As FenixInfoConnect

        Public Sub New()
            Text = "Aktuality"
            Size = New Size(800, 520)
            With dgvList
                .Dock = DockStyle.Left
                .Width = 360
                .AllowUserToAddRows = False
                .RowHeadersVisible = False
                .ColumnHeadersVisible = False
                .ReadOnly = True
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .Columns.Add(New DataGridViewImageColumn() With {.Width = 20})
                .Columns.Add(New DataGridViewTextBoxColumn() With {.AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill})
                For i As Integer = 1 To 3
                    .Columns.Add(New DataGridViewTextBoxColumn() With {.Visible = False})
                Next
            End With
            txtText.Multiline = True
            txtText.ReadOnly = True
            txtText.ScrollBars = ScrollBars.Vertical
            txtText.Dock = DockStyle.Fill
            lnkMore.Dock = DockStyle.Bottom
            btnUnread.Text = "Označit jako nepřečtené"
            btnUnread.Dock = DockStyle.Bottom
            btnSettings.Text = "Nastavení kategorií"
            btnSettings.Dock = DockStyle.Bottom
            Controls.Add(txtText)
            Controls.Add(lnkMore)
            Controls.Add(btnUnread)
            Controls.Add(btnSettings)
            Controls.Add(dgvList)
        End Sub

        Private Sub frmInfoList_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
            InfoChannelItemListGUI.GetList(InfoConnect.ConStrInfoChannel, dgvList)
        End Sub

        Private Function SelectedGuid() As String
            If dgvList.CurrentRow Is Nothing Then Return ""
            Dim rowData As String = CStr(dgvList.CurrentRow.Cells(InfoChannelItemListGUI.colIndexRowData).Value)
            Return If(rowData = InfoChannelItemListGUI.TagRowTitle, "", rowData)
        End Function

        Private Sub dgvList_SelectionChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dgvList.SelectionChanged
            Dim guid As String = SelectedGuid()
            txtText.Text = Regex.Replace(InfoChannelItemListGUI.GetHtmlText(guid), "<[^>]*>", "")
            lnkMore.Text = InfoChannelItemListGUI.GetLink(guid)
            If guid <> "" AndAlso CStr(dgvList.CurrentRow.Cells(InfoChannelItemListGUI.colIndexDataFlags).Value) = InfoChannelItemListGUI.TagCellNewItem Then
                InfoChannelItemListGUI.SetItemRowAsOpened(InfoConnect.ConStrInfoChannel, dgvList, dgvList.CurrentRow.Index, guid)
                InfoConnect.RaiseEventMessageCounterActualized(InfoConnect.GetNewMessageCount())
            End If
        End Sub

        Private Sub btnUnread_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUnread.Click
            Dim guid As String = SelectedGuid()
            If guid = "" Then Exit Sub
            InfoChannelItemListGUI.SetItemRowAsNew(InfoConnect.ConStrInfoChannel, dgvList, dgvList.CurrentRow.Index, guid)
            InfoConnect.RaiseEventMessageCounterActualized(InfoConnect.GetNewMessageCount())
        End Sub

        Private Sub lnkMore_LinkClicked(ByVal sender As Object, ByVal e As LinkLabelLinkClickedEventArgs) Handles lnkMore.LinkClicked
            If lnkMore.Text <> "" Then Process.Start(lnkMore.Text)
        End Sub

        Private Sub btnSettings_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSettings.Click
            Using settings As New Sylania.InfoChannel.FrmUserSettings() With {.InfoConnect = InfoConnect}
                settings.ShowDialog(Me)
            End Using
        End Sub

        Private Sub frmInfoList_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
            InfoConnect.ReleaseInfoList()
        End Sub
    End Class
End Namespace

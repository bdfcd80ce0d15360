Module ModBrowseForFolder

  ''' <summary>Zobrazí dialog pro výběr adresáře a vrátí vybraný adresář, nebo String.Empty, pokud uživatel výběr zrušil.</summary>
  Public Function BrowseForFolder(ByVal description As String, ByVal defaultPath As String, ByVal owner As IWin32Window) As String
    Dim rtn As String = String.Empty
    Using helper As New FrmFolderToolsHiddenHelper
      With helper.FolderBrowserHelper
        .SelectedPath = defaultPath
        .Description = description
        If .ShowDialog(owner) <> DialogResult.Cancel Then
          rtn = .SelectedPath
        End If
      End With
    End Using
    Return rtn
  End Function

End Module

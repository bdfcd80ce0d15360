''' <summary>
''' Folder choice for storing and for loading XML files. An empty string means the user cancelled.
''' </summary>
Public Class Ukladac

    Public Shared Function VyberSlozkuProUkladaniXml() As String
        Return vyberSlozku("Zvolte adresář pro uložení XML souborů")
    End Function

    Public Shared Function VyberSlozkuProNacitaniXml() As String
        Return vyberSlozku("Zvolte adresář s XML soubory k načtení")
    End Function

    Private Shared Function vyberSlozku(ByVal popis As String) As String
        Using dlg As New FolderBrowserDialog
            dlg.Description = popis
            If dlg.ShowDialog() = DialogResult.OK Then Return dlg.SelectedPath
        End Using
        Return ""
    End Function

End Class

' A Windows Forms window that lists the output files in one folder and lets the user open, delete
' or e-mail them. The folder path lives in a text box, and every change to that text rebuilds the
' list from disk. Because of this, loading the form, browsing for a folder and deleting files all
' end in a fresh rescan. Each list row stores the file's full path in its Tag. The open, delete
' and e-mail handlers read only that Tag, never the displayed name.
Imports System.IO
Imports Syvafen.Fenix.SpolecneKlient.Mailer
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient

Public Class frmJasuPrehled


#Region " Vlastnosti"

    ''' <summary>
    ''' Read only in the Load handler, which copies it into the text box. The caller must set it
    ''' before showing the form. The browse handler declares a local with the same name, so this
    ''' field keeps its original value.
    ''' </summary>
    Friend JasuPath As String

#End Region


    ''' <summary>
    ''' Runs on every text change, so typing a path character by character shows the warning box for
    ''' each partial path that does not exist.
    ''' </summary>
    Private Sub NaplnitSeznam()

        ' ListView.Clear removes the columns as well as the items. That is why the four columns
        ' are added again on every call; without the clear they would pile up.
        lvwSouboryJasu.Clear()

        If Not Directory.Exists(txtJasuSavePath.Text) Then

            MsgBox("Zadaná složka neexistuje", vbExclamation, "Pozor")
            Return

        End If

        Dim di As New IO.DirectoryInfo(txtJasuSavePath.Text)
        Dim fi_data() As IO.FileInfo
        Dim Pocet As Integer

        fi_data = di.GetFiles("*.01")
        Pocet = fi_data.Length

        With lvwSouboryJasu
            .View = View.Details
            .FullRowSelect = True
            .MultiSelect = True
            .GridLines = False
            .Columns.Add("Název", 180)
            .Columns.Add("Velikost", 90, HorizontalAlignment.Right)
            .Columns.Add("Vytvořen", 120, HorizontalAlignment.Right)
            .Columns.Add("Změněn", 120, HorizontalAlignment.Right)
        End With

        ' Rows are grouped by extension in the order .01, .fil, .csv, .xml, then .zip. They are
        ' not sorted across groups.
        NaplnitPolozkyDleTypu(fi_data)

        fi_data = di.GetFiles("*.fil")
        NaplnitPolozkyDleTypu(fi_data)

        fi_data = di.GetFiles("*.csv")
        NaplnitPolozkyDleTypu(fi_data)

        fi_data = di.GetFiles("*.xml")
        NaplnitPolozkyDleTypu(fi_data)

        ' Zip archives are listed only when the local settings say JASU output is saved to zip.
        ' Otherwise the method stops after the .xml group.
        If Not Nastaveni.Lokalni.SaveFilesToZip(Nastaveni.Lokalni.TypVystupuSouboru.Jasu) Then Exit Sub

        fi_data = di.GetFiles("*.zip")
        NaplnitPolozkyDleTypu(fi_data)

    End Sub
    ''' <summary>
    ''' Adds one row per file. Callers rely on the Tag holding the full path.
    ''' </summary>
    Private Sub NaplnitPolozkyDleTypu(ByVal fi As IO.FileInfo())

        Dim lvi As ListViewItem

        For n = 0 To fi.Length - 1

            lvi = New ListViewItem(fi(n).Name)
            lvi.Tag = fi(n).FullName
            ' Shows the size in kilobytes: 2560 bytes gives 2560 / 1024 = 2.5 before formatting.
            ' The decimal separator follows the current culture.
            lvi.SubItems.Add(Format(fi(n).Length / 1024, "# ##0.0") & " kB")
            lvi.SubItems.Add(fi(n).CreationTime.ToString)
            lvi.SubItems.Add(fi(n).LastWriteTime.ToString)

            lvwSouboryJasu.Items.Add(lvi)

        Next

    End Sub


    ''' <summary>
    ''' Zip files are opened through their shell association. Every other file type goes to Notepad,
    ''' with the path quoted so folders containing spaces still work.
    ''' </summary>
    Private Sub OtevritSoubor(ByVal FullFileName As String)

        If LCase(Path.GetExtension(FullFileName)) = ".zip" Then

            System.Diagnostics.Process.Start(New ProcessStartInfo With {.FileName = FullFileName, .UseShellExecute = True})

        Else

            Shell("notepad """ & FullFileName & """", vbNormalFocus)

        End If

    End Sub

    'OBSLUHA FORMU

    Private Sub frmVystupJasu_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Helper.ZobrazTema(Me, "VystupJasuPrehled.htm")
    End Sub
    Private Sub frmJasuPrehled_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.Chr(Keys.Escape) Then
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Setting the text raises TextChanged, which fills the list for the first time.
    ''' </summary>
    Private Sub frmJasuPrehled_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        txtJasuSavePath.Text = JasuPath
    End Sub

    ''' <summary>
    ''' Takes the starting folder from a registry value keyed by the assembly name. If that value is
    ''' absent, it falls back to My Documents, or to an empty string if that lookup throws. A
    ''' confirmed choice gets a trailing backslash and is written back to the registry.
    ''' </summary>
    Private Sub btnNalistovat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNalistovat.Click

        Dim vychozi_cesta As String = String.Empty

        Try
            vychozi_cesta = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch ex As Exception
            vychozi_cesta = String.Empty
        End Try

        Dim JasuPath As String = Registr.CtiReg(My.Application.Info.AssemblyName, "JasuPath", vychozi_cesta, "")

        Dim dialog As New FolderBrowserDialog
        With dialog
            .RootFolder = Environment.SpecialFolder.Desktop
            .SelectedPath = JasuPath
            .Description = "Zvolte adresář pro výstup JASU"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                JasuPath = .SelectedPath
                If Strings.Right(JasuPath, "1") <> "\" Then
                    JasuPath = JasuPath & "\"
                End If
                Registr.PisReg(My.Application.Info.AssemblyName, "JasuPath", JasuPath, Microsoft.Win32.RegistryValueKind.String, "")
            End If
        End With

        ' This runs even when the dialog is cancelled. The text box is then replaced with the
        ' registry value, which also triggers a rescan.
        txtJasuSavePath.Text = JasuPath

    End Sub

    Private Sub btnOpenFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFolder.Click

        If Directory.Exists(txtJasuSavePath.Text) Then
            Shell("Explorer.exe """ & txtJasuSavePath.Text & """", vbNormalFocus)
        End If

    End Sub
    ''' <summary>
    ''' Opening more than one file needs a confirmation, and the dialog defaults to No.
    ''' </summary>
    Private Sub btnOpenFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenFile.Click

        Dim PocetVybranych As Integer = lvwSouboryJasu.SelectedItems.Count

        If PocetVybranych = 0 Then

            MsgBox("Není vybrán žádný soubor", vbInformation, "Info")
            Exit Sub

        End If

        If lvwSouboryJasu.SelectedItems.Count > 1 Then

            If MsgBox("Je vybráno " & lvwSouboryJasu.SelectedItems.Count & " souborů" & vbCrLf & "Opravdu je chcete otevřít?", vbQuestion + vbYesNo + vbDefaultButton2, "Pozor") = vbNo Then Exit Sub

        End If

        For Each lvi As ListViewItem In lvwSouboryJasu.SelectedItems

            OtevritSoubor(lvi.Tag)

        Next

    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click

        Dim PocetVybranych As Integer = lvwSouboryJasu.SelectedItems.Count

        If PocetVybranych = 0 Then

            MsgBox("Není vybrán žádný soubor", vbInformation, "Info")
            Exit Sub

        Else

            If MsgBox("Je vybráno " & lvwSouboryJasu.SelectedItems.Count & " souborů" & vbCrLf & "Opravdu je chcete trvale odstranit?", vbQuestion + vbYesNo + vbDefaultButton2, "Pozor") = vbNo Then Exit Sub

        End If

        ' Deletes the paths held in the row Tags. The list is then rebuilt from disk, so the
        ' deleted rows drop out.
        For Each lvi As ListViewItem In lvwSouboryJasu.SelectedItems

            File.Delete(lvi.Tag)

        Next

        NaplnitSeznam()

    End Sub

    ''' <summary>
    ''' With nothing selected, the user is offered every listed file instead. The recipient and the
    ''' choice of mail client come from the local settings.
    ''' </summary>
    Private Sub btnSendEmail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendEmail.Click

        Dim VybraneSoubory As New Generic.List(Of String)

        If lvwSouboryJasu.Items.Count = 0 Then

            MsgBox("Složka neobsahuje žádné soubory JASU", vbInformation, "Info")
            Exit Sub

        End If

        Dim PocetVybranych As Integer = lvwSouboryJasu.SelectedItems.Count

        If PocetVybranych = 0 Then

            If MsgBox("Není vybrán žádný soubor" & vbCrLf & "Chcete odeslat všechny soubory ve složce?", vbQuestion + vbYesNo + vbDefaultButton2, "Dotaz") = vbNo Then Exit Sub

            For Each lvi As ListViewItem In lvwSouboryJasu.Items

                VybraneSoubory.Add(lvi.Tag)

            Next

        Else

            For Each lvi As ListViewItem In lvwSouboryJasu.SelectedItems

                VybraneSoubory.Add(lvi.Tag)

            Next


        End If


        EmailUtility.VytvoritEmailovouZpravu(Nastaveni.Lokalni.EmailJASU, "", "", "Soubory JASU", "", VybraneSoubory, EAkceEmailoveZpravy.VytvoritAOtevrit, Nastaveni.Lokalni.IgnorovatOutlook, Nastaveni.Lokalni.PreferovatThunderbird, Nastaveni.Lokalni.TypVystupuSouboru.Jasu)

    End Sub

    Private Sub btnAllDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllDelete.Click

        If MsgBox("Opravdu chcete trvale odstranit všechny soubory (" & lvwSouboryJasu.Items.Count & ") ve složce?", vbQuestion + vbYesNo + vbDefaultButton2, "Pozor") = vbNo Then Exit Sub

        ' Removes only the files currently listed, meaning the listed extensions. Other files in
        ' the folder stay. The question is asked even when the list is empty.
        For Each lvi As ListViewItem In lvwSouboryJasu.Items

            File.Delete(lvi.Tag)

        Next

        NaplnitSeznam()

    End Sub

    Private Sub txtJasuSavePath_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtJasuSavePath.TextChanged

        NaplnitSeznam()

    End Sub

    Private Sub lvwSouboryJasu_DoubleClick(sender As Object, e As EventArgs) Handles lvwSouboryJasu.DoubleClick
        ' A double-click reuses the open button's selection checks and confirmation.
        btnOpenFile_Click(sender, e)
    End Sub
End Class

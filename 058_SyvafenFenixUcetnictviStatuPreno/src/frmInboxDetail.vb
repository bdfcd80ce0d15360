' Shows the processing state of one inbox message as a grid of events and can save that whole
' state object to an XML file. The grid uses four columns: date, a hidden id, the event type and
' the detail text. The text box mirrors the detail of the current row. Load colours error rows
' red, and Activated sets the column widths. Saving serializes IbZpravaStav, asks for a file name,
' remembers the chosen folder in the registry and can open the file afterwards.
Imports System.IO
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.SpolecneKlient


Public Class frmInboxDetail

    ''' <summary>
    ''' Friend, so other code in the assembly can set the state that Save writes out; until then it
    ''' is a new, empty StavZpracovaniType.
    ''' </summary>
    Friend IbZpravaStav As New StavZpracovaniType

    Private Sub frmInboxDetail_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        With dgvDetaily
            ' The layout is applied only when exactly four columns exist, and it runs again on
            ' every activation.
            If .Columns.Count = 4 Then
                .RowHeadersVisible = False
                .Columns(3).Width = 110 'zobrazovaný zkrácený detail
                .Columns(0).Width = 58 'datum
                .Columns(1).Visible = False 'id
                .Columns(2).Width = 45 'typ
            End If
        End With
    End Sub

    Private Sub SerializovatAUlozit(ByVal IbZpravaStav As StavZpracovaniType)
        '1) Procedura serializuje Objekt do Xml a ten vypíše do uživatelem zvoleho souboru.
        Dim Retezec As String = TvurceXML.SerializujObjekt(IbZpravaStav, TvurceXML.ETypKSerializaci.XML, "")
        Dim SaveFileDialog As New SaveFileDialog
        Dim MyDocuments As String = String.Empty
        Try
            ' Looking up the Documents folder can throw; the fallback is only a default for the
            ' registry read below.
            MyDocuments = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch ex As Exception
            MyDocuments = String.Empty
        End Try
        With SaveFileDialog
            ' The folder last used for saving is read from the SaveInboxPath registry value.
            .InitialDirectory = Registr.CtiReg(My.Application.Info.AssemblyName, "SaveInboxPath", MyDocuments, "")
            ' The default name is Inbox_ plus the transfer identifier; the cast requires
            ' RefIdPrenosu to hold an IdentifikatorType.
            .FileName = "Inbox_" & CType(IbZpravaStav.RefIdPrenosu, IdentifikatorType).Value

            .Filter = "XML soubory|*.xml"
            .Title = "Uložení zprávy z inboxu:"
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim Adresar As String = New FileInfo(.FileName).DirectoryName
                ' Passing False overwrites an existing file instead of appending to it.
                Dim Zapis As New StreamWriter(.FileName, False)
                If Zapis IsNot Nothing Then
                    Try
                        ' The folder is stored before writing, so it is remembered even if Write
                        ' fails.
                        Registr.PisReg(My.Application.Info.AssemblyName, "SaveInboxPath", Adresar, Microsoft.Win32.RegistryValueKind.String, "")
                        Zapis.Write(Retezec)
                    Finally
                        Zapis.Close()
                    End Try
                    Zapis = Nothing
                End If
                ' The file is opened with its associated program only when the box is checked and
                ' the file really exists.
                If chkOpenAfterSave.Checked And New IO.FileInfo(.FileName).Exists Then
                    System.Diagnostics.Process.Start(.FileName)
                    Me.Cursor = Cursors.Default
                End If
            End If
        End With
        SaveFileDialog = Nothing
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        ' Setting DialogResult closes the form when it is shown modally.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub dgvDetaily_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvDetaily.CellEnter
        ' The grid column is only 110 px wide, so the full detail text is shown here.
        If dgvDetaily.CurrentRow IsNot Nothing Then txtDetail.Text = CType(dgvDetaily.CurrentRow.Cells(3).FormattedValue, String)
    End Sub

    Private Sub dgvDetaily_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvDetaily.DoubleClick
        If dgvDetaily.CurrentRow Is Nothing Then Exit Sub
        With dgvDetaily.CurrentRow
            MsgBox("Událost typu " & .Cells(2).FormattedValue & " ze dne " & .Cells(0).FormattedValue & ":" & vbCrLf & .Cells(3).FormattedValue, MsgBoxStyle.Information, "Info")
        End With
    End Sub
    Private Sub frmInboxDetail_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        Helper.ZobrazTema(Me, "InboxZprava.htm")
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        SerializovatAUlozit(IbZpravaStav)
    End Sub

    Private Sub frmInboxDetail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        With dgvDetaily
            'Kvůli červeným chybám nastavím barvu pozadí gridu
            .BackgroundColor = System.Drawing.Color.FromArgb(Bussines.Nastaveni.Lokalni.GridBackColor)
            'A zároveň po natažení gridu nastavím do inboxdetail i detail první události v gridu
            If .CurrentRow IsNot Nothing Then txtDetail.Text = .CurrentRow.Cells(3).FormattedValue
            'Zkontroluji položku chyba a obarvím je červeně
            For zpr As Integer = 0 To .RowCount - 1
                ' Only rows whose type is exactly CHYBA get their type and detail cells coloured
                ' red.
                If .Rows(zpr).Cells(2).Value = "CHYBA" Then
                    .Rows(zpr).Cells(2).Style.ForeColor = Drawing.Color.Red
                    .Rows(zpr).Cells(3).Style.ForeColor = Drawing.Color.Red
                End If
            Next
            .Focus()
        End With

    End Sub

End Class

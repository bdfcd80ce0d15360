' Decodes a responsible person's access credentials from a chosen ZIP file and stores them again
' in encrypted form in the database. The Id passed to the constructor is the key of the database
' record. On the decode click, ZOPersonalCodesStorage extracts the source ZIP to a temporary
' directory. CsuisZodpovednaOsoba then decodes it using the personal decoding code and the new
' password pair, and the decrypted values are shown on the form. ZOPersonalCodesStorage then packs
' the resulting files into a password-protected archive, saves it and clears the temporary space.
Imports System.Collections.Generic
Imports System.IO
Imports System.Windows.Forms
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis

Public Class frmDekodovatIdentifikacniUdaje


    ' *********************************************************************************************
    '
    ' Form:    frmDekodovatIdentifikacniUdaje
    ' Summary: tento formular zajistuje dekodozani prihlasovacich udaju eview zodpovedne osoby
    '
    ' Parameters:  Id:    Id zodpovedne osoby
    '
    ' *********************************************************************************************


    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' INITIALIZATIONS
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private idZodpovednaOsoba As Integer = 0




    ''' <summary>
    ''' Id is kept in idZodpovednaOsoba, and its only use in this form is as the record key when the
    ''' archive is saved.
    ''' </summary>
    Sub New(ByVal Id As Integer)

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        idZodpovednaOsoba = Id


    End Sub



    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ' COMMAND BUTTONS, SELECTS, CONFIRMS
    ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Sub btnDekodovat_Click(sender As Object, e As EventArgs) Handles btnDekodovat.Click
        ' KONROLY 
        Dim ChybovaHlaska As String = String.Empty

        ' vyvolani tridy pro kodovani a dekodovani identifikacnich udaju
        Dim ZOPCS As New ZOPersonalCodesStorage()

        Application.UseWaitCursor = True
        ' Vytvorit zabezpecene obsahu personalCodesStorage.zip na docasnou lokaci a prepsat obsah personalCodesStorage.xml.zip zipovatelnymi soubory osobnimi utdaji ze statusu XML
        Dim DataXmlZipSourcePath As String = ZOPCS.ExtractSourceZipZaISFileToTempDir(txtSourceZipPath.Text, ChybovaHlaska)

        ' An empty path means extraction failed, and ChybovaHlaska holds the reason. This is the
        ' only failure branch that does not call CleanUpDecryptTempSpace.
        If String.IsNullOrEmpty(DataXmlZipSourcePath) Then
            ' The wait cursor is switched off before every message box so the user does not see a
            ' busy cursor while the dialog waits for input.
            Application.UseWaitCursor = False
            MsgBox(ChybovaHlaska, MsgBoxStyle.Exclamation, "Chyba")
            Exit Sub
        End If


        ' Provest dekodovani udaju 
        Dim ZO As New Csuis.CsuisZodpovednaOsoba
        ' The decoder reads from the extracted temporary path, not from the path typed in
        ' txtSourceZipPath.
        ZO.sourceZipPath = DataXmlZipSourcePath
        ZO.osobniDekodovaciKod = txtOsobniDekodovaciKod.Text
        ZO.password = txtNoveHeslo.Text
        ' The form does not compare the two password fields itself. It passes both to
        ' ProcessDecode.
        ZO.passwordConfirmed = txtPotvrdHeslo.Text

        Application.UseWaitCursor = True
        If Not ZO.ProcessDecode(ChybovaHlaska) Then
            Application.UseWaitCursor = False
            MsgBox(ChybovaHlaska, MsgBoxStyle.Exclamation, "Chyba procesu dekódování")

            ' DoEvents lets pending window messages be handled after the message box closes and
            ' before the cleanup runs.
            Application.DoEvents()
            ZOPCS.CleanUpDecryptTempSpace()
            Exit Sub
        Else
            ' Vypraseni udaju do formulare pro kontrolu
            txtLoginCSUIS.Text = ZO.LoginDecrypted
            txtHesloCSUIS.Text = ZO.PasswordDecrypted
            txtKontrolniSoucetCSUIS.Text = ZO.Hash
            Me.Refresh()
        End If

        ' Vytvorit seznam souboru k zipovani 
        Dim filesToAdd As List(Of String) = ZO.FilesToAddToPersonalCodesStorageZip
        ' Only the file list is kept from here on, and the decoder instance is released before
        ' archiving.
        ZO = Nothing

        ' zazipovat soubor a smazat ZIP soubor s dekodovancymi udaji a necha zustat jen zipovaci soubor
        Application.UseWaitCursor = True
        ' The archive is protected with the same new password that was given to ProcessDecode,
        ' read again from txtNoveHeslo. An empty return signals failure and comes with no message
        ' text, so a fixed message is shown instead.
        Dim PersonalCodesStorageZippedFile As String = ZOPCS.MakePersonalCodesStorageZipFile(filesToAdd, DataXmlZipSourcePath, txtNoveHeslo.Text)
        If PersonalCodesStorageZippedFile = String.Empty Then
            Application.UseWaitCursor = False
            MsgBox("Nepodařilo se vytvořit zabezpečený archiv s dekódovanými osobními přístupovými údaji!", MsgBoxStyle.Exclamation, "Chyba procesu dekódování")

            Application.DoEvents()
            ZOPCS.CleanUpDecryptTempSpace()
            Exit Sub
        End If

        ' ulozit obsah do tabulky posilani dat 
        Application.UseWaitCursor = True
        ' The archive is stored under the constructor's Id. On failure, ChybovaHlaska carries the
        ' reason.
        If Not ZOPCS.SavePersonalCodesStorageZipToDB(PersonalCodesStorageZippedFile, idZodpovednaOsoba, ChybovaHlaska) Then
            Application.UseWaitCursor = False
            MsgBox(ChybovaHlaska, MsgBoxStyle.Exclamation, "Chyba")

            Application.DoEvents()
            ZOPCS.CleanUpDecryptTempSpace()
            Exit Sub
        End If

        ' Cleanup also runs on this success path, so every exit after a successful extraction
        ' clears the temporary decode space.
        Application.UseWaitCursor = True
        Application.DoEvents()

        ' provest vycisteni docasneho prostoru, ve kterem probehlo dekodovani 
        ZOPCS.CleanUpDecryptTempSpace()


        Dim HlaskaZprava As String = "Zašifrované přístupové údaje byly uloženy do databáze." & vbNewLine & vbNewLine _
            & vbNewLine & "Jméno, heslo a šifrovací AES klíč je uchován v zašifrované formě, dle požadavku vyhlášky č.383/2009 Sb.518., proto při každém požadavku na odeslání dat budete vyzváni k zadání Vámi zadaného hesla."
        Application.UseWaitCursor = False
        MsgBox(HlaskaZprava, MsgBoxStyle.Information, "Dekódování osobních přístupových údajů")
    End Sub

    ''' <summary>
    ''' Closing returns DialogResult.OK whether or not anything was saved. The outcome is reported
    ''' only through the message boxes.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        ' cancel dialogu
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnBrowSourceZipPath_Click(sender As Object, e As EventArgs) Handles btnBrowSourceZipPath.Click
        Dim InitFolder As String = String.Empty
        Try
            ' The My Documents lookup is guarded, and if it fails the registry default becomes an
            ' empty string.
            InitFolder = My.Computer.FileSystem.SpecialDirectories.MyDocuments
        Catch ex As Exception
            InitFolder = String.Empty
        End Try
        ' The last folder used is read from a registry value under the assembly name, with My
        ' Documents as the default.
        Dim INIFile As String = Registr.CtiReg(My.Application.Info.AssemblyName, "CsuisZaISZipFileDecodePath", InitFolder, "")

        Dim OpenFileDialog As New OpenFileDialog()

        OpenFileDialog.InitialDirectory = INIFile
        OpenFileDialog.Filter = "ZIP archiv (*.zip)|*.zip"
        OpenFileDialog.FilterIndex = 1
        OpenFileDialog.RestoreDirectory = True

        If OpenFileDialog.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            txtSourceZipPath.Text = OpenFileDialog.FileName
            ' Only the folder of the chosen file is stored, so the next browse opens there.
            INIFile = Path.GetDirectoryName(OpenFileDialog.FileName)
            Registr.PisReg(My.Application.Info.AssemblyName, "CsuisZaISZipFileDecodePath", INIFile, Microsoft.Win32.RegistryValueKind.String, "")
        End If
        OpenFileDialog = Nothing
    End Sub
End Class

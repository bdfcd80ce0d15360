' Shows the documents that a file store binds to one table and key, and lets the user view,
' export, add, replace or delete them. The form's size and position are kept in the registry
' between runs. Loading restores the window and fills the grid. Selecting a row sets IdSouboru and
' JeVybranRadek, which drive the detail fields and which buttons are enabled. The add and replace
' buttons set Novy and switch to edit mode through SetDetailEnabled(True). Saving or Storno switch
' back through SetDetailEnabled(False). Novy decides whether saving inserts a new document or
' updates the selected one.
Imports System.IO
Imports Microsoft.Win32
Imports Syvafen.Fenix.SpolecneKlient

Friend Class frmSpravaSouboru

  ''' <summary>
  ''' Together with _IdXKey, this scopes which documents are listed, bound and unbound, through
  ''' GetBoundDocuments, AddDocument and RemoveDocument.
  ''' </summary>
  Private _UserTable As String
  Private _IdXKey As Integer
  ''' <summary>
  ''' This is the default storage choice for new documents: True preselects storing the file content
  ''' and False preselects storing the path.
  ''' </summary>
  Private _SaveToDb As Boolean
  Private _userRights As FileStore.ERightFilesForm

  ''' <summary>
  ''' Only dgvSoubory_SelectionChanged sets this and IdSouboru. IdSouboru stays 0 while no row is
  ''' current.
  ''' </summary>
  Private JeVybranRadek As Boolean = False
  ''' <summary>
  ''' This is True for adding and False for replacing. SetDetailEnabled and btnUlozitDoDb_Click both
  ''' read it.
  ''' </summary>
  Private Novy As Boolean = False
  Private IdSouboru As Integer = 0
  Private _fileStore As FileStore

  Sub New(ByVal tableName As String, ByVal IdXKey As Integer, ByVal userRights As FileStore.ERightFilesForm, ByVal saveToDb As Boolean, ByVal fileStore As FileStore)

    ' This call is required by the Windows Form Designer.
    InitializeComponent()

    ' Add any initialization after the InitializeComponent() call.
    _UserTable = tableName
    _IdXKey = IdXKey
    _SaveToDb = saveToDb
    _userRights = userRights
    _fileStore = fileStore

    ' Defaultní hodnota pro ukládání je nastavena podle konfigurace,
    ' ale uživmatel se může rozhodnout pro zacházení se souborem individuálně
    rbtUlozitObsah.Checked = saveToDb
  End Sub
  ''' <summary>
  ''' Naplň seznam Souboru v ùložišti
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub NaplnitSeznam()

    ' The columns are rebuilt on every call, and AutoGenerateColumns is off, so only the three
    ' columns below are shown, bound through their DataPropertyName. Id must stay first because
    ' SelectionChanged reads Cells(0).
    With dgvSoubory
      .AutoGenerateColumns = False                 'nenačítat automaticky sloupce
      .Columns.Clear()
      ' Sizing is switched off while the columns are added so the given widths hold. After binding
      ' it becomes DisplayedCells, and Popis fills the remaining width.
      .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.None
      PridejSloupec("Číslo", "Id", 50, DataGridViewContentAlignment.MiddleCenter)
      PridejSloupec("Jméno", "Jmeno", 100, DataGridViewContentAlignment.MiddleLeft)
      PridejSloupec("Popis", "Popis", 100, DataGridViewContentAlignment.MiddleLeft)

      ' Rebinding can raise SelectionChanged, which refreshes IdSouboru and the detail fields.
      .DataSource = _fileStore.GetBoundDocuments(_UserTable, _IdXKey)

      .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.DisplayedCells
      .Columns.Item("Popis").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
      .Focus()
    End With

  End Sub
  Private Sub ZobrazitDetail()

    ' The detail is loaded fresh from the store for the selected Id.
    If IdSouboru > 0 Then
      Dim Soub As Document

      Soub = New Document(IdSouboru, _fileStore)
      If Soub IsNot Nothing Then
        With Soub
          txtFileName.Text = .Jmeno
          txtDescription.Text = .Popis
          lblSouborKde.Visible = True

          ' For stored content the size comes from the document. For a stored path, txtFileName
          ' holds that path, and the size is read from the file on disk if it still exists.
          If .JeUlozenObsah Then
            lblSouborKde.Text = "uložen v databázi"
            lblVelikost.Text = "Velikost souboru: " & .Velikost
            rbtUlozitObsah.Checked = True
          Else
            lblSouborKde.Text = "uložen na disku"
            rbtUlozitCestu.Checked = True
            If File.Exists(txtFileName.Text) Then
              lblVelikost.Text = "Velikost souboru: " & FileStore.GetFormatedSize(New FileInfo(txtFileName.Text).Length)
            Else
              lblVelikost.Text = "Soubor na disku nenalezen!"
            End If

          End If

        End With
      End If
    Else
      ' With no selection only the text is cleared; the labels are hidden below through
      ' JeVybranRadek.
      txtFileName.Text = ""
      txtDescription.Text = ""
    End If


    ' This relies on the enum order: Přidání_dokumentu allows adding, and Všechny_operace is needed to replace or
    ' delete.
    btnPridatNovy.Enabled = (_userRights >= FileStore.ERightFilesForm.Přidání_dokumentu)
    btnOpravitDokument.Enabled = JeVybranRadek And _userRights >= FileStore.ERightFilesForm.Všechny_operace
    ' Viewing and exporting need only a selected row, not any particular right.
    btnUlozitDoSouboru.Enabled = JeVybranRadek
    btnVymazatDokument.Enabled = JeVybranRadek And _userRights >= FileStore.ERightFilesForm.Všechny_operace
    btnZobrazitDokument.Enabled = JeVybranRadek
    lblSouborKde.Visible = JeVybranRadek
    lblVelikost.Visible = JeVybranRadek

  End Sub
  ''' <summary>
  ''' This toggles between list mode and edit mode. While editing, the list group is disabled, so
  ''' the selection and IdSouboru cannot change under the edit.
  ''' </summary>
  Private Sub SetDetailEnabled(ByVal enableDetail As Boolean)
    btnUlozitDoDb.Enabled = enableDetail
    btnBrowse.Enabled = enableDetail
    btnStorno.Enabled = enableDetail
    dgvSoubory.DefaultCellStyle.BackColor = CType(IIf(enableDetail, Color.FromName("Control"), Color.FromName("White")), Color)

    grbSeznamDokumentu.Enabled = Not enableDetail
    txtFileName.ReadOnly = Not enableDetail
    txtDescription.ReadOnly = Not enableDetail
    lblVelikost.Visible = Not enableDetail
    lblSouborKde.Visible = Not enableDetail

    lblTypOperace.Visible = enableDetail

    If enableDetail Then
      ' The file name is always cleared, so a file has to be chosen again. The description is kept
      ' when replacing, so the current one can be edited.
      txtFileName.Text = ""
      If Novy Then txtDescription.Text = ""
      btnBrowse.Focus()
    Else
      ' Leaving edit mode reloads the fields from the selected row, which drops any unsaved text.
      ZobrazitDetail()
      dgvSoubory.Focus()
    End If

  End Sub
  Private Sub PridejSloupec(ByVal Nazev As String,
                            ByVal Properta As String,
                            ByVal Sirka As Integer,
                            ByVal Zarovnani As DataGridViewContentAlignment)

    Dim Sloupec As New DataGridViewTextBoxColumn()
    Sloupec.Name = Nazev
    Sloupec.DataPropertyName = Properta
    Sloupec.Width = Sirka
    Sloupec.DefaultCellStyle.Alignment = Zarovnani

    With dgvSoubory
      .Columns.Add(Sloupec)
      ' The width is applied again on the column just added.
      .Columns.Item(.Columns.Count - 1).Width = Sirka
    End With
  End Sub

  Private Sub LoadStatus()
    ' The current values serve as defaults, so the designer's size and position stand until
    ' something has been saved under the key "File2Db\" plus the form name.
    Width = CInt(Registr.CtiSpolReg("Width", Width.ToString, "File2Db\" & Name))
    Height = CInt(Registr.CtiSpolReg("Height", Height.ToString, "File2Db\" & Name))
    Top = CInt(Registr.CtiSpolReg("Top", Top.ToString, "File2Db\" & Name))
    Left = CInt(Registr.CtiSpolReg("Left", Left.ToString, "File2Db\" & Name))
    Me.StartPosition = FormStartPosition.CenterParent
  End Sub
  ''' <summary>
  ''' This is called from FormClosed. Values are stored as strings, and LoadStatus parses them back
  ''' with CInt.
  ''' </summary>
  Private Sub SaveStatus()
    Registr.PisSpolReg("Width", Width.ToString, RegistryValueKind.String, "File2Db\" & Name)
    Registr.PisSpolReg("Height", Height.ToString, RegistryValueKind.String, "File2Db\" & Name)
    Registr.PisSpolReg("Top", Top.ToString, RegistryValueKind.String, "File2Db\" & Name)
    Registr.PisSpolReg("Left", Left.ToString, RegistryValueKind.String, "File2Db\" & Name)
  End Sub

  ' Helpery 
  Private Sub frmSpravaSouboru_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
    ' Escape cancels only while Storno is enabled, that is, in edit mode.
    If e.KeyCode = Keys.Escape AndAlso btnStorno.Enabled Then
      btnStorno_Click(sender, e)
    End If
  End Sub
  ' Události 
  Private Sub frmSpravaSouboru_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    LoadStatus()
    NaplnitSeznam()
  End Sub
  Private Sub frmSpravaSouboru_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    SaveStatus()
  End Sub
  Private Sub frmSpravaSouboru_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    ' This enforces a minimum window size of 496 by 400.
    If Me.Width <= 496 Then Me.Width = 496
    If Me.Height <= 400 Then Me.Height = 400

  End Sub
  Private Sub btnBrowse_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBrowse.Click

    Dim fDlg As New OpenFileDialog()
    ' The folder under the key "File2Db" is shared with the export dialog and defaults to My
    ' Documents.
    fDlg.InitialDirectory = Registr.CtiSpolReg("LastFolder", My.Computer.FileSystem.SpecialDirectories.MyDocuments, "File2Db")
    fDlg.Filter = "Všechny soubory (*.*)|*.*|Dokument Word (*.doc?)|*.doc?|Dokument Excel (*.xls?)|*.xls?|Soubor PDF (*.pdf)|*.pdf|Soubor RTF (*.rtf)|*.rtf"
    fDlg.FilterIndex = 1
    fDlg.RestoreDirectory = True
    fDlg.Multiselect = False
    fDlg.Title = "Vyberte soubor pro uložení"

    If fDlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
      ' The folder of the chosen file is remembered, not the file itself.
      Registr.PisSpolReg("LastFolder", Path.GetDirectoryName(fDlg.FileName), RegistryValueKind.String, "File2Db")
      txtFileName.Text = fDlg.FileName
    End If

    fDlg = Nothing
    ' Resetting DialogResult to None stops a modal form from closing after this click.
    Me.DialogResult = Windows.Forms.DialogResult.None

  End Sub
  Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
    Me.DialogResult = Windows.Forms.DialogResult.OK
  End Sub
#Region "Práce s úložištěm"
  Private Sub btnZobrazitDokument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZobrazitDokument.Click
    If JeVybranRadek Then _fileStore.ShowFileFromDb(IdSouboru)
  End Sub
  Private Sub btnUlozitDoSouboru_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUlozitDoSouboru.Click
    If JeVybranRadek Then
      Dim Folder As String = ""
      Dim dlg As New FolderBrowserDialog()

      dlg.RootFolder = Environment.SpecialFolder.Desktop
      dlg.SelectedPath = Registr.CtiSpolReg("LastFolder", My.Computer.FileSystem.SpecialDirectories.MyDocuments, "File2Db")
      dlg.Description = "Zvolte složku pro uložení souboru"

      If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
        Folder = dlg.SelectedPath
        ' A trailing backslash is appended, for example "C:\Docs" becomes "C:\Docs\".
        If Strings.Right(Folder, 1) <> "\" Then Folder &= "\"
        Dim File As String = ""
        ' The confirmation appears only when File names an existing file after this call.
        _fileStore.SaveFileFromDbToFolder(IdSouboru, Folder, False, File)
        If IO.File.Exists(File) Then
          MsgBox("Soubor byl uložen jako <" & File & ">",
                 MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Ok")
        End If
        ' The export folder also becomes the starting folder for the next browse.
        Registr.PisSpolReg("LastFolder", Folder, RegistryValueKind.String, "File2Db")
      Else
        MsgBox("Nebyla vybrána složka pro uložení souboru - ukládán přerušeno",
               MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Pozor")
        Exit Sub
      End If

      dlg = Nothing
    End If
  End Sub
  Private Sub btnPridatNovy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPridatNovy.Click
    ' Novy must be set before SetDetailEnabled, which reads it to decide whether to clear the
    ' description.
    Novy = True
    SetDetailEnabled(True)
    ' A new document defaults to the storage option given by saveToDb in the constructor.
    rbtUlozitObsah.Checked = _SaveToDb 'výchozí volba, uživatel se může rozhodnout pro zacházení se souborem individuálně
    rbtUlozitCestu.Checked = Not _SaveToDb
    lblTypOperace.Text = " nový dokument"
  End Sub
  Private Sub btnOpravitDokument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpravitDokument.Click
    Novy = False
    SetDetailEnabled(True)
    lblTypOperace.Text = "oprava dokumentu"
  End Sub
  Private Sub btnVymazatDokument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVymazatDokument.Click
    If JeVybranRadek Then
      ' The link to the table and key is removed, and the grid reloaded, only when the store
      ' reports a successful delete.
      If _fileStore.DeleteFileFromDb(IdSouboru, True) Then
        DocumentContainer.RemoveDocument(IdSouboru, _UserTable, _IdXKey, _fileStore.ConStrFenix)
        NaplnitSeznam()
      End If
    End If
  End Sub
  Private Sub btnUlozitDoDb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUlozitDoDb.Click
    ' The checks run in order: name, file existence, description. Any failure leaves the form in
    ' edit mode.
    If txtFileName.Text = "" Then
      MsgBox("Není zadáno jmeno souboru", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Pozor")
      txtFileName.Focus()
      Exit Sub
    End If
    If Not File.Exists(txtFileName.Text) Then
      MsgBox("Soubor " & txtFileName.Text & " neexistuje", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Pozor")
      Exit Sub
    End If
    If txtDescription.Text = "" Then
      MsgBox("Není zadán popis souboru", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "Pozor")
      txtDescription.Focus()
      Exit Sub
    End If

    Dim errorMessage As String = ""

    If Novy Then
      ' An Id above zero means the file was stored. Otherwise nothing more happens and the form
      ' stays in edit mode.
      Dim Id As Integer = _fileStore.SaveFileToDb(txtFileName.Text, txtDescription.Text, errorMessage, rbtUlozitObsah.Checked)
      If Id > 0 Then
        ' The new document is bound to the table and key only after it is stored. The message, the
        ' reload and the return to list mode happen only if binding succeeds.
        If DocumentContainer.AddDocument(Id, _UserTable, _IdXKey, _fileStore.ConStrFenix) Then
          MsgBox("Byl přidán dokument <" & txtFileName.Text & ">" & vbCrLf & "V databázi uložen s ID=" & Id.ToString,
                 MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Ok")
          NaplnitSeznam()
          btnStorno_Click(sender, e)
        End If
      End If
    Else
      ' The selected document's content is replaced from the chosen file, with storage by content
      ' or by path taken from the radio buttons.
      If _fileStore.UpdateFileContentInDb(IdSouboru, txtFileName.Text, txtDescription.Text, errorMessage, rbtUlozitObsah.Checked) Then
        MsgBox("U dokumentu s ID=" & IdSouboru.ToString & " byl obsah nahrazen obsahem souboru:" & vbCrLf & txtFileName.Text,
                 MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, "Ok")
        NaplnitSeznam()
        NaplnitSeznam()
        btnStorno_Click(sender, e)
      End If
    End If

  End Sub
  Private Sub btnStorno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStorno.Click
    ' Leaving edit mode redisplays the selected row and moves the focus back to the grid.
    SetDetailEnabled(False)
  End Sub
  Private Sub dgvSoubory_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvSoubory.SelectionChanged
    ' CurrentRow is Nothing when the grid is empty. IdSouboru then becomes 0, and ZobrazitDetail
    ' clears the fields.
    JeVybranRadek = (dgvSoubory.CurrentRow IsNot Nothing)
    If JeVybranRadek Then
      IdSouboru = CInt(dgvSoubory.CurrentRow.Cells(0).Value)
    Else
      IdSouboru = 0
    End If
    ZobrazitDetail()
  End Sub
  ''' <summary>
  ''' One handler serves both radio buttons. It rebuilds each font so that only the checked option
  ''' is shown bold.
  ''' </summary>
  Private Sub rbtUlozit_CheckedChanged(sender As Object, e As EventArgs) Handles rbtUlozitObsah.CheckedChanged, rbtUlozitCestu.CheckedChanged
    With rbtUlozitCestu
      .Font = New Drawing.Font(.Font.Name, .Font.Size, CType(IIf(.Checked, FontStyle.Bold, FontStyle.Regular), FontStyle))
    End With
    With rbtUlozitObsah
      .Font = New Drawing.Font(.Font.Name, .Font.Size, CType(IIf(.Checked, FontStyle.Bold, FontStyle.Regular), FontStyle))
    End With

  End Sub

#End Region
End Class

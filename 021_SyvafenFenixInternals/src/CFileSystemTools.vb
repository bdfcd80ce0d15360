Imports System
Imports System.Diagnostics
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Windows.Forms

Public Class CFileSystemTools

  ''' <summary>Výchozí podadresář pro data aplikací Fenix - "Fenix".</summary>
  Private Const fDefaultFenixSubfolder As String = "Fenix"
  Private Const fDefaultCompanySubfolder As String = "Syvafen"
  Private Const MAX_PATH As Integer = 260

  ''' <summary>Aplikace, která volá metody této třídy</summary>
  Private fCallingApplication As ApplicationDescriptor
  Public ReadOnly Property CompanyNameInFileSystem() As String
    Get
      Return fDefaultCompanySubfolder
    End Get
  End Property
  Public Property CallingApplication() As ApplicationDescriptor
    Get
      Return fCallingApplication
    End Get
    Set(ByVal value As ApplicationDescriptor)
      fCallingApplication = value
    End Set
  End Property

  ''' <summary>Popisek typu souboru, zobrazuje se ve výběru souborů</summary>
  Private fFileTypeDescription As String = ""
  Public Property FileTypeDescription() As String
    Get
      Return fFileTypeDescription
    End Get
    Set(ByVal value As String)
      fFileTypeDescription = value
    End Set
  End Property

  ''' <summary>Přípona souboru, bez uvozovací tečky, například: "txt"</summary>
  Private fFileTypeExtension As String = ""
  Public Property FileTypeExtension() As String
    Get
      Return fFileTypeExtension
    End Get
    Set(ByVal value As String)
      fFileTypeExtension = value
    End Set
  End Property

  ''' <summary>Výchozí název souboru pro dialog výběru souboru</summary>
  ''' <remarks>Před použitím se z něj odstraní nepovolené znaky.</remarks>
  Private fDefaultFileName As String = ""
  Public Property DefaultFileName() As String
    Get
      Return fDefaultFileName
    End Get
    Set(ByVal value As String)
      fDefaultFileName = value
    End Set
  End Property

  ''' <summary>Titulek dialogu pro výběr souboru</summary>
  ''' <remarks>Default - název aplikace</remarks>
  Private fFileDialogTitle As String = ""
  Public Property FileDialogTitle() As String
    Get
      Return fFileDialogTitle
    End Get
    Set(ByVal value As String)
      fFileDialogTitle = value
    End Set
  End Property

  ''' <summary>Otevře Průzkumníka pro složku se zadaným názvem.</summary>
  Public Sub ExploreFolder(ByVal folderName As String)
    Dim pi As New ProcessStartInfo("explorer.exe", folderName)
    pi.WindowStyle = ProcessWindowStyle.Normal
    Process.Start(pi)
  End Sub

  ''' <summary>Otevře Průzkumníka v podadresáři Dokumenty pro danou aplikaci
  ''' </summary>
  Public Sub ExploreMyDocumentsApplicationSubfolder(Optional ByVal categorySubFolder As String = "")
    Dim folderForApplicationData As String = ""
    folderForApplicationData = BuildMyDocumentsApplicationSubfolder(categorySubFolder)
    ExploreFolder(folderForApplicationData)
  End Sub

  ''' <summary>Sestaví cestu k aplikačnímu podadresáři ze specialního adresáře prostředí Windows "Dokumenty". Kategoriální podadresář není povinný.</summary>
  ''' <remarks>
  ''' Nastavení vlastnosti "callingApplication" před voláním této metody je povinné.
  ''' </remarks>
  Public Function BuildMyDocumentsApplicationSubfolder(Optional ByVal categorySubFolder As String = "") As String
    Return buildSpecialFolderApplicationSubfolder(System.Environment.SpecialFolder.Personal, addCompanySubFolder:=False, categorySubFolder:=categorySubFolder)
  End Function

  Private Function buildSpecialFolderApplicationSubfolder(ByVal folder As System.Environment.SpecialFolder, ByVal addCompanySubFolder As Boolean, Optional ByVal categorySubFolder As String = "") As String
    callingAppIsNotNullCheck()
    Dim appSubfolderName As String = ""
    appSubfolderName = CallingApplication.Title 'call By Value

    appSubfolderName = RemoveBadCharactersFromFileName(appSubfolderName)
    categorySubFolder = RemoveBadCharactersFromFileName(categorySubFolder)

    Dim specialFolderpath As String = ""
    specialFolderpath = System.Environment.GetFolderPath(folder)
    If addCompanySubFolder Then
      specialFolderpath = CreateSubfolderPath(specialFolderpath, fDefaultCompanySubfolder)
    End If

    Return CreateSubfolderPath( _
        specialFolderpath, _
        New String() {fDefaultFenixSubfolder, appSubfolderName, categorySubFolder})
  End Function

  Private Function trimNull(ByVal instring As String) As String
    Dim rtn As String
    Dim pointerofnull As Int32 = instring.IndexOf(ControlChars.NullChar) + 1
    If pointerofnull > 0 Then
      rtn = Left(instring, pointerofnull - 1)
    Else
      rtn = instring
    End If
    Return rtn
  End Function

  Private Sub callingAppIsNotNullCheck()
    If CallingApplication Is Nothing Then
      Throw New InvalidOperationException(Utility.ReplacePlaceholders(My.Resources.str101, "CallingApplication"))
    End If
  End Sub


  <Obsolete("Použij OpenFileDialog/SaveFileDialog")> _
  Public Function SelectFileDialog(Optional ByVal categorySubFolder As String = "") As String
    Return OpenFileDialog(categorySubFolder)
  End Function

  ''' <summary>Vyvolá dialog pro výběr existujícího souboru.</summary>
  ''' <param name="categorySubFolder">Případný název kategoriálního podadresáře ve složce dokumentů, např. "soubory nastavení", nebo "exporty do Excelu". Nepovinné.</param>
  Public Function OpenFileDialog(Optional ByVal categorySubFolder As String = "") As String
    Using FrmFolderToolsHiddenHelper.DefInstance
      Dim rtn As String = showFileDialog(categorySubFolder, FrmFolderToolsHiddenHelper.DefInstance.HelperOpen)
      FrmFolderToolsHiddenHelper.DefInstance.Close()
      Return rtn
    End Using
  End Function

  ''' <summary>Vyvolá dialog pro určení nového souboru.</summary>
  ''' <param name="categorySubFolder">Případný název kategoriálního podadresáře ve složce dokumentů, např. "soubory nastavení", nebo "exporty do Excelu". Nepovinné.</param>
  Public Function SaveFileDialog(Optional ByVal categorySubFolder As String = "") As String
    Using FrmFolderToolsHiddenHelper.DefInstance
      Dim rtn As String = showFileDialog(categorySubFolder, FrmFolderToolsHiddenHelper.DefInstance.HelperSave)
      FrmFolderToolsHiddenHelper.DefInstance.Close()
      Return rtn
    End Using
  End Function

  ''' <param name="categorySubFolder">Název kategoriálního podadresáře</param>
  Private Function showFileDialog(ByVal categorySubFolder As String, ByVal dialogHelper As FileDialog) As String
    If String.IsNullOrEmpty(FileTypeDescription) Then
      Throw New InvalidOperationException(Utility.ReplacePlaceholders(My.Resources.str101, "FileTypeDescription"))
    End If
    If String.IsNullOrEmpty(FileTypeExtension) Then
      Throw New InvalidOperationException(Utility.ReplacePlaceholders(My.Resources.str101, "FileTypeExtension"))
    End If
    Dim rtn As String
    With dialogHelper
      .InitialDirectory = BuildMyDocumentsApplicationSubfolder(categorySubFolder)
      Dim fileName As String = RemoveBadCharactersFromFileName(DefaultFileName)
      Dim defaultFileFullPath As String = Path.Combine(BuildMyDocumentsApplicationSubfolder(categorySubFolder), fileName & "." & FileTypeExtension)
      .FileName = defaultFileFullPath
      .Filter = FileTypeDescription & " (*." & FileTypeExtension & ")|*." & FileTypeExtension & "|" & My.Resources.str103 & "|*.*"
      .CheckPathExists = True
      Dim strTitle As String
      If FileDialogTitle = "" Then
        strTitle = My.Application.Info.ProductName
      Else
        strTitle = FileDialogTitle
      End If
      .Title = strTitle
      If .ShowDialog <> System.Windows.Forms.DialogResult.Cancel Then
        rtn = .FileName
      Else
        rtn = String.Empty
      End If
    End With
    Return rtn
  End Function

  ''' <summary>Vyvolá dialog pro určení nového souboru. Pokud vybraný soubor existuje, smaže ho.</summary>
  ''' <param name="categorySubFolder">Název kategoriálního podadresáře</param>
  <Obsolete("Použij SaveFileDialogAndDeleteIfExists")> _
  Public Function SelectFileDialogAndDeleteIfExists(Optional ByVal categorySubFolder As String = "") As String
    Return SaveFileDialogAndDeleteIfExists(categorySubFolder)
  End Function

  ''' <summary>Vyvolá dialog pro určení nového souboru. Pokud vybraný soubor existuje, smaže ho.</summary>
  ''' <param name="categorySubFolder">Název kategoriálního podadresáře</param>
  Public Function SaveFileDialogAndDeleteIfExists(Optional ByVal categorySubFolder As String = "") As String
    Dim rtn = String.Empty
    'Vrací název souboru, nebo String.Empty, pokud uživatel výběr zrušil
    rtn = SaveFileDialog(categorySubFolder)
    If Not String.IsNullOrEmpty(rtn) AndAlso File.Exists(rtn) Then
      File.Delete(rtn)
    End If
    Return rtn
  End Function

  ''' <summary>Vrací název vybraného adresáře nebo "String.Empty" pokud uživatel vybírání odmítl.</summary>
  ''' <param name="dialogtext">Text (popis adresáře), který se má zobrazit nad stromem adresářů v dialogu.</param>
  ''' <param name="categorySubFolder">Kategoriální pod-podadresář (nepovinný)</param>
  Public Function SelectFolderDialogInMyApplicationDocuments(Optional ByVal dialogtext As String = "", Optional ByVal categorySubFolder As String = "") As String
    Dim strDefaultPath As String = BuildMyDocumentsApplicationSubfolder(categorySubFolder)
    Dim browseResult As String = String.Empty
    Using helper As New FrmFolderToolsHiddenHelper
      Application.DoEvents()
      browseResult = BrowseForFolder(dialogtext, strDefaultPath, helper)
      helper.Close()
    End Using
    Return browseResult
  End Function


  ''' <summary>Vyvolá dialog pro výběr adresáře s daným vlastníkem.</summary>
  ''' <param name="hwndofowner">Okno, které je vlastníkem dialogu</param>
  ''' <param name="dialogtext">Text popisující adresář, který se má zobrazit nad stromem adresářů v dialogu</param>
  ''' <param name="defaultpath">Výchozí adresář, na který strom dialogu míří</param>
  ''' <returns>Název vybraného adresáře, pokud uživatel vybírání odmítl, 'String.Empty'</returns>
  Public Function SelectFolderDialog(ByVal hwndofowner As IWin32Window, Optional ByVal dialogtext As String = "", Optional ByVal defaultpath As String = "") As String
    Dim rtn As String = String.Empty
    Dim browseResult As String = BrowseForFolder(dialogtext, defaultpath, hwndofowner)
    If browseResult.Length > 0 Then rtn = browseResult
    Return rtn
  End Function

  ''' <remarks>Složka osobních dokumentů "Moje dokumenty".</remarks>
  Public Function GetProfileMyDocumentsFolder() As String
    Return System.Environment.GetFolderPath(System.Environment.SpecialFolder.Personal)
  End Function

  ''' <summary>Podadresář "Fenix\[Aplikace]\[Kategorie]" ve složce "Moje dokumenty/Dokumenty".</summary>
  ''' <param name="categorySubFolder">Název případného podřízeného adresáře (tzv. kategoriální podadresář), v kterém budou data aplikace přímo uložena.</param>
  ''' <remarks>Nastavení vlastnosti "callingApplication" před voláním této metody je povinné.</remarks>
  Public Function GetProfileMyDocumentsApplicationSubfolder(Optional ByVal categorySubFolder As String = "") As String
    Return BuildMyDocumentsApplicationSubfolder(categorySubFolder)
  End Function

  ''' <summary>Vrací plnou cestu k souboru v aplikační podsložce ve složce "Moje dokumenty/Dokumenty".</summary>
  ''' <param name="categorySubFolder">Název kategoriálního podadresáře, ve kterém se má umístit soubor</param>
  ''' <remarks>Nastavení vlastnosti "callingApplication" před voláním této metody je povinné.</remarks>
  Public Function GetProfileMyDocumentsApplicationFileName(ByVal fileName As String, Optional ByVal categorySubFolder As String = "") As String
    Return Path.Combine(GetProfileMyDocumentsApplicationSubfolder(categorySubFolder), fileName)
  End Function

  ''' <summary>Podadresář "%ApplicationData%\Syvafen\Fenix\[Aplikace]" ve složce "Application Data".</summary>
  ''' <param name="categorySubFolder">Název případného kategoriálního podřízeného adresáře, ve kterém budou data aplikace ukládána.</param>
  ''' <remarks>Nastavení vlastnosti "callingApplication" před voláním této metody je povinné.</remarks>
  Public Function GetProfileMyApplicationDataFolder(Optional ByVal categorySubFolder As String = "") As String
    Return buildSpecialFolderApplicationSubfolder(System.Environment.SpecialFolder.ApplicationData, True, categorySubFolder)
  End Function

  ''' <summary>Vrací cestu k obecné aplikační složce "%LocalApplicationData%\Syvafen\Fenix\[Aplikace]".
  ''' Metoda není určena k ukládání osobních dat uživatelů. Důvod - adresáře se nepřenášejí s profilem.</summary>
  ''' <param name="categorySubfolder">Název případného kategoriálního podadresáře</param>
  ''' <remarks>
  ''' Nastavení vlastnosti "callingApplication" před voláním této metody je povinné.
  ''' </remarks>
  Public Function GetProfileMyLocalApplicationDataFolder(Optional ByVal categorySubfolder As String = "") As String
    Return buildSpecialFolderApplicationSubfolder(System.Environment.SpecialFolder.LocalApplicationData, True, categorySubfolder)
  End Function

  ''' <summary>Sestaví cestu připojením podsložek k výchozí složce; složky nevytváří.
  ''' Nevyvolá žádnou chybu, ani v případě neexistence <paramref name="startingFolder"/>.
  ''' </summary>
  ''' <param name="startingFolder">Výchozí složka.</param>
  ''' <param name="subfoldersInPath">Podsložky, které je nutno připojit ke složce <paramref name="startingFolder"/>. Optional</param>
  ''' <remarks>Při nastavení <paramref name="subfoldersInPath"/> na null (nikoliv pole) nevyvolá metoda vyjímku.</remarks>
  Public Function GetSubfolderPath(ByVal startingFolder As String, ByVal ParamArray subfoldersInPath As String()) As String
    Dim rtn As String = startingFolder
    Dim folderToUse As String = String.Empty
    If subfoldersInPath IsNot Nothing Then
      folderToUse = RemoveBadCharactersFromFileName(folderToUse)
      For cnt As Integer = subfoldersInPath.GetLowerBound(0) To subfoldersInPath.GetUpperBound(0)
        folderToUse = Path.Combine(rtn, subfoldersInPath(cnt))
        rtn = folderToUse
      Next
    End If
    Return rtn
  End Function

  ''' <param name="existingfolder">Existující výchozí složka</param>
  ''' <param name="newSubfoldersInPath">Složky, které je nutno vytvořit</param>
  ''' <returns>Cestu k poslední podsložce</returns>
  ''' <remarks>Neexistující podsložky vytvoří. Z názvů podsložek odstraní nepovolené znaky.</remarks>
  Public Function CreateSubfolderPath(ByVal existingfolder As String, ByVal ParamArray newSubfoldersInPath As String()) As String
    If String.IsNullOrEmpty(existingfolder) Then
      Throw New ArgumentNullException("existingFolder")
    End If

    Dim currentfolderName As String = existingfolder
    If Not Directory.Exists(existingfolder) Then
      Dim message = Utility.ReplacePlaceholders(My.Resources.str102, "existingFolder")
      Dim d As New NameValueCollection()
      d.Add("existingFolder", existingfolder)
      Throw New Exception(message & " (" & d.ToString & ")")
    End If
    Dim tempFolderName As String = ""
    If Not newSubfoldersInPath Is Nothing Then
      For cnt As Integer = newSubfoldersInPath.GetLowerBound(0) To newSubfoldersInPath.GetUpperBound(0)
        tempFolderName = newSubfoldersInPath(cnt)

        tempFolderName = RemoveBadCharactersFromFileName(tempFolderName)
        tempFolderName = Path.Combine(currentfolderName, tempFolderName)
        If Not Directory.Exists(tempFolderName) Then Directory.CreateDirectory(tempFolderName)
        currentfolderName = tempFolderName
      Next
    End If

    Return currentfolderName
  End Function

  ''' <summary>
  ''' Vrací název souboru, vyloučen ze znaků, které nesedí pro název souboru ve Windows.
  ''' Odstraňuje znaky \ / : * ? &lt; &gt; |
  ''' </summary>
  Function RemoveBadCharactersFromFileName(ByVal fileName As String) As String
    Dim rtn As String = String.Empty
    If Not String.IsNullOrEmpty(fileName) Then
      fileName = fileName.Replace("\", "")
      fileName = fileName.Replace("/", "")
      fileName = fileName.Replace(":", "")
      fileName = fileName.Replace("*", "")
      fileName = fileName.Replace("?", "")
      fileName = fileName.Replace("<", "")
      fileName = fileName.Replace(">", "")
      fileName = fileName.Replace("|", "")
      rtn = fileName
    End If
    If rtn.Length > 250 Then rtn = Left(rtn, 249) & "_"
    Return rtn
  End Function


  ''' <summary>Vrací soubor v podadresáři "%ApplicationData%\Syvafen\Fenix\[Aplikace]".</summary>
  ''' <param name="fileName">Název souboru</param>
  ''' <param name="categorySubfolder">Název případného kategoriálního podadresáře, v kterém budou data aplikace ukládána</param>
  ''' <remarks>Nastavení vlastnosti "callingApplication" před voláním této metody je povinné.</remarks>
  Public Function GetProfileMyApplicationDataFileName(ByVal fileName As String, Optional ByVal categorySubfolder As String = "") As String
    Return Path.Combine(GetProfileMyApplicationDataFolder(categorySubfolder), fileName)
  End Function

  ''' <summary>Vrací soubor v podadresáři "%LocalApplicationData%\Syvafen\Fenix\[Aplikace]" pro obecnou aplikační složku.</summary>
  ''' <param name="fileName">Název souboru</param>
  ''' <param name="categorySubfolder">Název případného kategoriálního podadresáře, ve kterém budou data aplikace ukládána</param>
  ''' <remarks>Nastavení vlastnosti "callingApplication" před voláním této metody je povinné.</remarks>
  Public Function GetProfileMyLocalApplicationDataFileName(ByVal fileName As String, Optional ByVal categorySubfolder As String = "") As String
    Return Path.Combine(GetProfileMyLocalApplicationDataFolder(categorySubfolder), fileName)
  End Function

  ''' <summary>Vrací náhodný název souboru v podadresáři "Fenix" dočasné složky profilu.</summary>
  ''' <param name="fileNamePrefix">Prefix názvu souboru</param>
  ''' <param name="fileNameSuffix">Suffix názvu souboru</param>
  ''' <param name="fileNameExtension">Přípona souboru</param>
  Public Function GetTemporaryFileName(Optional ByVal fileNamePrefix As String = "", _
                                       Optional ByVal fileNameSuffix As String = "", _
                                       Optional ByVal fileNameExtension As String = "") As String
    Dim fennixTempSubfolder As String = BuildFenixTempFolder()
    Dim rtn As String = ""
    rtn = Path.GetRandomFileName

    If fileNamePrefix <> "" Or fileNameSuffix <> "" Then
      rtn = "(" & rtn & ")"
    End If
    rtn = fileNamePrefix & rtn & fileNameSuffix
    If fileNameExtension <> "" Then
      rtn = rtn & "." & fileNameExtension
    End If
    rtn = RemoveBadCharactersFromFileName(rtn)
    Return Path.Combine(fennixTempSubfolder, rtn)

  End Function

  ''' <summary>
  ''' Vytvoří podadresář "Fenix" v dočasné složce profilu, není-li vytvořen, a vrátí jeho plnou cestu.
  ''' </summary>
  Public Function BuildFenixTempFolder() As String
    Dim rtn As String = ""
    rtn = GetProfileTemporaryFilesFolder()
    rtn = CreateSubfolderPath(rtn, fDefaultFenixSubfolder)
    Return rtn
  End Function

  ''' <summary>Vrací cestu k dočasné složce aktuálního uživatele.</summary>
  Public Function GetProfileTemporaryFilesFolder() As String
    GetProfileTemporaryFilesFolder = Path.GetTempPath
  End Function

End Class

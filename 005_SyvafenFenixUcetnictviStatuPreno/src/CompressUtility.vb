Imports Syvafen.Fenix.Communication
Imports System.IO
Imports System.ComponentModel
Imports System.Windows.Forms

''' <summary>
''' Runs an external 7-Zip or WinZip executable from the folder set in local settings. Shared fields
''' hold the state of a single extraction at a time.
''' </summary>
Public Class CompressUtility

  ''' <summary>
  ''' Explorer processes that existed before WinZip started; windows belonging to them are never
  ''' touched.
  ''' </summary>
  Private Shared prevExplorProc() As Process = Nothing

  'Pokud je True, je to potřeba udělat, protože při rozbalování WinZipem se chová nepředvídatelným způsobem
  Private Shared bHideResultExplorerForWinZip As Boolean

  'V této proměnné ukládám název např. adresáře pro umístění rozbalených dat, protože potřebuji vědět, jak se aktuální okno jmenuje
  Private Shared sDestFolderName As String

  Private Enum AssyncRunModeEnum As Integer
    armNotSet = 0
    armExtract = 1
    armCompress = 2
  End Enum

  Private Shared AssyncRunModeFlag As AssyncRunModeEnum = AssyncRunModeEnum.armNotSet

  Private Shared WithEvents CompressUtilityWorker As BackgroundWorker

  Private Shared CompressUtilityWorkerError As Exception

  ''' <summary>
  ''' Extrahuje obsah archivu
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Function Extract(ByVal vsSourceFileName As String, ByVal vsDestinationPath As String, Optional ByVal vsPassword As String = "") As Boolean
    ' Reset on each call so a previous WinZip run cannot trigger window hiding for 7-Zip.
    bHideResultExplorerForWinZip = False
    Try
      If Trim(Nastaveni.Lokalni.ZipPath) <> "" Then
        Dim vsCommandFile As String = Nastaveni.Lokalni.ZipPath
        Dim vsCommandArguments As String = ""

        'dát do uvozovek cela cesta, protože programy WinZip i SevenZip nedovedou většinou pracovat s dlouhými jmény
        vsSourceFileName = Trim(vsSourceFileName)
        ' Both paths are wrapped in quotes for the command line; a path that already has a quote
        ' at either end keeps it.
        If Not Left$(vsSourceFileName, 1) = """" Then vsSourceFileName = """" & vsSourceFileName
        If Not Right$(vsSourceFileName, 1) = """" Then vsSourceFileName = vsSourceFileName & """"
        vsDestinationPath = Trim(vsDestinationPath)
        If Not Left$(vsDestinationPath, 1) = """" Then vsDestinationPath = """" & vsDestinationPath
        If Not Right$(vsDestinationPath, 1) = """" Then vsDestinationPath = vsDestinationPath & """"

        sDestFolderName = vsDestinationPath 'do sDestFolderName dám string, který slouží pro extrahování
        ' Example: "C:\Data\Out" loses its quotes and then becomes Out, which is later matched
        ' against Explorer window titles.
        sDestFolderName = Mid(sDestFolderName, 2) 'vystřihnu uvozovky
        sDestFolderName = Left(sDestFolderName, Len(sDestFolderName) - 1) 'vystřihnu uvozovky
        sDestFolderName = New IO.DirectoryInfo(sDestFolderName).Name 'dám koncový název toho, kam se rozbaluje
        'takže pokud se rozbalovalo do C:\...\NěcoNeznámého, bude v sDestFolderName jen NěcoNeznámého

        If Nastaveni.Lokalni.ZipUtil = Nastaveni.Lokalni.EZipUtil.SevenZip Then
          vsCommandFile = vsCommandFile & "\7z.exe"
          ' e extracts without stored folders, -o takes the target directory with no space after
          ' it, and -r recurses; a password follows -p with no space.
          vsCommandArguments = "e " & vsSourceFileName & " -o" & vsDestinationPath & " -r"
          If vsPassword <> "" Then vsCommandArguments = vsCommandArguments & " -p""" & vsPassword & """"
        Else
          ' The command-line WZUNZIP is used when present; only the winzip32 branch turns on the
          ' Explorer window handling.
          If File.Exists(Path.Combine(Nastaveni.Lokalni.ZipPath, "WZUNZIP.EXE")) Then
            vsCommandFile = vsCommandFile & "\WZUNZIP.EXE"
            vsCommandArguments = "-e"
            If vsPassword <> "" Then vsCommandArguments = vsCommandArguments & " -s""" & vsPassword & """"
            vsCommandArguments = vsCommandArguments & " " & vsSourceFileName & " " & vsDestinationPath
          Else
            vsCommandFile = vsCommandFile & "\winzip32.exe"
            vsCommandArguments = "-min -e"
            If vsPassword <> "" Then vsCommandArguments = vsCommandArguments & " -s""" & vsPassword & """"
            vsCommandArguments = vsCommandArguments & " " & vsSourceFileName & " " & vsDestinationPath

            'V našem případě to použijeme, protože WinZip se při rozbalování chová dost nepředpokládatelným způsobem
            bHideResultExplorerForWinZip = True
          End If
        End If

        ' Checked after the executable name is appended, so a settings folder that lacks the
        ' chosen tool also ends here.
        If Not File.Exists(vsCommandFile) Then
          MsgBox("Pro rozbalení souboru """ & Path.GetFileName(Replace(vsSourceFileName, """", "")) & """ je potřeba mít instalován WinZip nebo 7-Zip." & Chr(13) & Chr(10) & "Zároveň je nutno v nabídce ""Nástroje / Nastavení / Lokání"" nastavit cestu k jednomu z těchto programů!" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Současné nastavení neukazuje na instalovaný komprimační program, tudíž nelze pokračovat! ", vbCritical Or vbOKOnly, "Pozor")
          Return False
        End If

        Dim startInfo As ProcessStartInfo = New ProcessStartInfo()
        startInfo.FileName = vsCommandFile
        startInfo.Arguments = vsCommandArguments
        ' CreateNoWindow only takes effect when UseShellExecute is False.
        startInfo.UseShellExecute = False
        startInfo.CreateNoWindow = True
        startInfo.WindowStyle = ProcessWindowStyle.Minimized

        If bHideResultExplorerForWinZip Then
          ' The snapshot must be taken before the tool starts so that only Explorer processes
          ' created by the extraction count as new.
          prevExplorProc = Process.GetProcessesByName("explorer")
        End If

        ' Blocks until the tool exits or about 30 s pass, while keeping the UI pumping.
        DoExtractFileOnBackground(startInfo)

        If bHideResultExplorerForWinZip Then
          ' One more pass after the wait, because the Explorer window can open after the tool has
          ' exited.
          HideResultExplorerFolderWindowForWinZipExtract()
          bHideResultExplorerForWinZip = False
          prevExplorProc = Nothing
        End If

        If CompressUtilityWorkerError IsNot Nothing Then Throw CompressUtilityWorkerError
        If CompressUtilityWorker.IsBusy Then Return False

        Return True
      Else
        MsgBox("Zadejte prosím v lokálním nastavení složku, ve které je nainstalován program WinZip nebo 7-Zip.", vbCritical Or vbOKOnly, "Pozor")
        Return False
      End If
    Catch ex As Exception
      Throw New Exception("Při pokusu o rozbalení archivu ze souboru: """ & vsSourceFileName & """ nastala chyba: ", ex)
    End Try
  End Function

  ''' <summary>
  ''' Polls every 100 ms for at most 301 rounds, about 30 s. After that it returns even if the tool
  ''' is still running, and Extract then reports False.
  ''' </summary>
  Private Shared Sub DoExtractFileOnBackground(ByVal backgroundRunStartInfo As ProcessStartInfo)
    CompressUtilityWorker = New BackgroundWorker()
    AssyncRunModeFlag = AssyncRunModeEnum.armExtract
    CompressUtilityWorkerError = Nothing
    CompressUtilityWorker.RunWorkerAsync(backgroundRunStartInfo)

    Dim pocetCekani As Integer = 0
    Do
      ' On a WinForms UI thread, IsBusy only turns False once the completion message is pumped, so
      ' without DoEvents the loop would always run to its limit.
      Application.DoEvents()

      If bHideResultExplorerForWinZip Then
        HideResultExplorerFolderWindowForWinZipExtract()
      End If

      Threading.Thread.Sleep(100)
      pocetCekani = pocetCekani + 1
      If pocetCekani > 300 Then
        Exit Do
      End If
    Loop While CompressUtilityWorker.IsBusy
  End Sub
  ''' <summary>
  ''' Polls up to 20 times at 100 ms for a new Explorer window titled with the destination folder
  ''' name. It minimises that window, ends its Explorer process and then returns focus to this
  ''' application's main window.
  ''' </summary>
  Private Shared Sub HideResultExplorerFolderWindowForWinZipExtract()

    Dim proc As System.Diagnostics.Process
    Dim vb_ProcessExistedBeforeStart As Boolean = False

    Windows.Forms.Application.UseWaitCursor = True
    'jeden cyklus vytvoření souboru nekrátě trvá a v každém cyklu se zjišťuje, že není proces ještě proveden, 
    'pokud by neexistoval, oběúdal by se nadarmo, proto je to tímto omezeno
    Dim vi_Cntr1 As Integer = 1
    Do
      System.Threading.Thread.Sleep(100)
      Application.DoEvents()
      'S každým dalším procesem zjišťuju, zda je spuštěn proces s daným názvem okna
      For Each proc In System.Diagnostics.Process.GetProcessesByName("explorer")

        'Zjistím okno, které mne zajímá, tedy to co potřebuji. Pak to minimalizuji.
        'A když toto existovalo před spuštěním WinZipu, nechám to tam a netrknu na něj.
        If proc.MainWindowTitle = sDestFolderName Then
          vb_ProcessExistedBeforeStart = False
          ' Relies on the snapshot from Extract; both are set only while
          ' bHideResultExplorerForWinZip is True.
          For Each proc_prev In prevExplorProc
            If proc.Id = proc_prev.Id Then
              vb_ProcessExistedBeforeStart = True
            End If
          Next
          If Not vb_ProcessExistedBeforeStart Then
            'Zde minimalizuji okno s uživateli zadaným cílem přidat soubor
            SystemFunctions.ShowWindow(proc.MainWindowHandle, SystemFunctions.ShowWindowCommands.ForceMinimize)
            proc.Kill()
            ' Only the first new matching window is handled.
            Exit Do
          End If
        End If
      Next
      vi_Cntr1 = vi_Cntr1 + 1
    Loop While vi_Cntr1 <= 20
    Windows.Forms.Application.UseWaitCursor = False
    'Navrátí fokus této (zdrojové) aplikaci
    SystemFunctions.SetForegroundWindow(Process.GetCurrentProcess.MainWindowHandle)

  End Sub

  ''' <summary>
  ''' Komprimuje všechny soubory v daném adresáři
  ''' </summary>
  ''' <remarks></remarks>
  Public Shared Function Compress(ByVal vsSourcePath As String, ByVal vsDestinationFileName As String, Optional ByVal vsPassword As String = "") As Boolean
    ' Returns True once the tool is launched, not once the archive is written. Callers that need
    ' the file must wait for it, as CompressFilesIfChosen does.
    Try
      If Trim(Nastaveni.Lokalni.ZipPath) <> "" Then
        Dim startInfo As ProcessStartInfo = New ProcessStartInfo()
        Dim vsCommandFile As String = Nastaveni.Lokalni.ZipPath
        Dim vsCommandArguments As String = ""

        'Přidání uvozovek na začátek a konec vodícího znaku, pokud tam nejsou.
        If Left$(Trim(vsDestinationFileName), 1) <> """" Then vsDestinationFileName = """" & vsDestinationFileName & """"
        ' A value that already starts with a quote is left unchanged. This lets
        ' CompressFilesAndReturnPaths pass several separately quoted names as one argument string.
        If Left$(Trim(vsSourcePath), 1) <> """" Then vsSourcePath = """" & vsSourcePath & """"

        If Nastaveni.Lokalni.ZipUtil = Nastaveni.Lokalni.EZipUtil.SevenZip Then
          '-tzip specifies that we want to create a zip archive
          '-p specifies the password that will be used for compression
          'a specifies that we want to add a file(s) to this archive
          'going on we put the name of the zipped file (including the extension) that we are going to create (I used double quotes to accomodate for file names with spaces)
          'finally, here we specify what files we want to compress
          vsCommandFile = vsCommandFile & "\7z.exe"
          ' The archive is always zip format, whatever the file extension.
          vsCommandArguments = "a -tzip"
          vsCommandArguments = vsCommandArguments & " " & vsDestinationFileName & " " & vsSourcePath
          If vsPassword <> "" Then vsCommandArguments = vsCommandArguments & " -p""" & vsPassword & """"
        Else
          ' Compression always uses winzip32; the WZUNZIP lookup applies only to extraction.
          vsCommandFile = vsCommandFile & "\winzip32.exe"
          vsCommandArguments = "-min -a"
          If vsPassword <> "" Then vsCommandArguments = vsCommandArguments & " -s""" & vsPassword & """"
          vsCommandArguments = vsCommandArguments & " " & vsDestinationFileName & " " & vsSourcePath
        End If

        If Not File.Exists(vsCommandFile) Then
          MsgBox("Pro zabalení souboru """ & vsSourcePath & """ je potřeba mít instalován WinZip nebo 7-Zip." & Chr(13) & Chr(10) & "Zároveň je nutno v nabídce ""Nástroje / Nastavení / Lokání"" nastavit cestu k jednomu z těchto programů!" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "Současné nastavení neukazuje na instalovaný komprimační program, tudíž nelze pokračovat! ", vbCritical Or vbOKOnly, "Pozor")
          Return False
        End If

        startInfo.FileName = vsCommandFile
        startInfo.Arguments = vsCommandArguments
        startInfo.UseShellExecute = False
        startInfo.CreateNoWindow = True
        startInfo.WindowStyle = ProcessWindowStyle.Minimized

        'Tohle je jen aby se necrclo...
        Shell(startInfo.FileName & " " & startInfo.Arguments, AppWinStyle.Hide, False)
        ' Shell with Wait False returns immediately; the ProcessStartInfo here only supplies the
        ' command text.
        Return True
      Else
        MsgBox("Zadejte prosím v lokálním nastavení složku, ve které je nainstalován program WinZip nebo 7-Zip.", vbCritical Or vbOKOnly, "Pozor")
        Return False
      End If
    Catch ex As Exception
      Throw New Exception("Při pokusu o vytvoření archivu "".zip"" ze souboru: """ & vsSourcePath & """ nastala chyba: ", ex)
    End Try
  End Function

  ''' <summary>
  ''' Zabalí vybrané soubory (jsou zadané v listovaném poli) do .zip archivů a vrátí půvdní cestu .zip archivu
  ''' </summary>
  ''' <param name="FilesToCompress"></param>
  ''' <param name="CompressFilesSingly">
  ''' Nastaví se jestli se jednotlivé soubory zabalí zvlášť nebo společně své .zip archivu. 
  ''' True (ZabalitZvlast) nastaví, že se soubory zabalí samostatně, False (NezabalitZvlast) nastaví, že se soubory zabalí společně
  ''' </param>
  ''' <param name="NameOfFusedArchive">V případě, že se společně zabalí všechny soubory pro určení vloží jděm parametr</param>
  ''' <param name="ArchivePassword">Nastavuje heslo na archiv</param>
  ''' <returns>Vrátí list s cestou jednotlivých archivů</returns>
  Public Shared Function CompressFilesAndReturnPaths(ByVal FilesToCompress As List(Of String), Optional ByVal CompressFilesSingly As Boolean = True, Optional ByVal NameOfFusedArchive As String = "Archive.zip", Optional ByVal ArchivePassword As String = "") As List(Of String)
    ' Files that do not exist are skipped without error.
    CompressFilesAndReturnPaths = New List(Of String)
    Dim FileToCompress As String
    Dim CompressedFile As String
    Dim ListOfFiles As String = ""

    'Jednotlivé soubory budou zabaleny
    Try
      If CompressFilesSingly Then
        For Each FileToCompress In FilesToCompress
          If File.Exists(FileToCompress) Then
            ' Example: C:\Out\Report.xml becomes C:\Out\Report.zip, so two inputs that differ only
            ' in extension map to the same archive.
            CompressedFile = Path.GetDirectoryName(FileToCompress) & "\" & Path.GetFileNameWithoutExtension(FileToCompress) & ".zip"
            Compress(FileToCompress, CompressedFile, ArchivePassword)
            ' The path is added right after launch, before the archive exists.
            CompressFilesAndReturnPaths.Add(CompressedFile)
          End If
        Next
      Else
        'Všechny soubory budou zabaleny do společného archivu
        'Smaže všechny duplicity, které mohli vzniknout. Jelikož do archivu nemohou být dodány dva soubory stejného tvaru
        FilesToCompress = GetUniqueFileNamesList(FilesToCompress)
        ' Duplicates have already been removed by trimmed, case-insensitive comparison.
        For Each FileToCompress In FilesToCompress
          If File.Exists(FileToCompress) Then
            If Left$(Trim(FileToCompress), 1) <> """" Then FileToCompress = """" & FileToCompress & """"
            ListOfFiles = ListOfFiles & FileToCompress & " "
          End If
        Next
        ' Drops the trailing space. If none of the files exists, the string is empty and the
        ' empty list is returned.
        If ListOfFiles = "" Then Return CompressFilesAndReturnPaths
        ListOfFiles = Mid(ListOfFiles, 1, Len(ListOfFiles) - 1)


        'Předává se-li název archivu, je nahrazen celý objekt cesty s názvem archivu.
        'Převzato z: CfFileUtilty
        NameOfFusedArchive = Trim(NameOfFusedArchive)
        ' Example: Reports becomes Reports.zip; the extension check ignores case.
        If Right$(LCase(NameOfFusedArchive), 4) <> ".zip" Then NameOfFusedArchive = NameOfFusedArchive & ".zip"
        If Trim(Path.GetDirectoryName(NameOfFusedArchive)) = "" Then
          ' A bare archive name gets a fresh GUID folder under the temp path on every call, so the
          ' name itself need not be unique.
          Dim vs_TempDir As String = Path.GetTempPath() & System.Guid.NewGuid().ToString & "\"
          Directory.CreateDirectory(vs_TempDir)
          CompressedFile = vs_TempDir & NameOfFusedArchive
        Else
          CompressedFile = NameOfFusedArchive
        End If

        'Vytvoření zabaleného archivu se všemi soubory
        Compress(ListOfFiles, CompressedFile, ArchivePassword)
        CompressFilesAndReturnPaths.Add(CompressedFile)
      End If

    Catch ex As Exception
      Throw New Exception("Při pokusu o vytvoření archivu "".zip"" nastala chyba: ", ex)
    End Try

  End Function

  ''' <summary>
  ''' Zabalí soubor seznam soubory a kopíruje je na zadanou cestu. Pokud je nastaveno 'Komprimovat plošné výstupy' tak je komprimuje.
  ''' </summary>
  ''' <param name="listOfFiles">Seznam souborů vstupně obsahuje vkládané soubory a výstupně komprimované soubory</param>
  ''' <param name="toEmail">True, pokud jsou soubory určeny pro email</param>
  Public Shared Sub CompressFilesIfChosen(ByRef listOfFiles As List(Of String), Optional toEmail As Boolean = False, Optional typVystupuSouboru As Nastaveni.Lokalni.TypVystupuSouboru = Nastaveni.Lokalni.TypVystupuSouboru.Vykaz)
    ' Does nothing for Nothing, for an empty list, or when settings turn compression off for this
    ' output type.
    If Not listOfFiles Is Nothing Then
      If Not listOfFiles.Count = 0 Then
        Dim compressFiles As Boolean = False
        If toEmail Then
          compressFiles = Nastaveni.Lokalni.EmailFilesToZip(typVystupuSouboru)
        Else
          compressFiles = Nastaveni.Lokalni.SaveFilesToZip(typVystupuSouboru)
        End If

        If compressFiles Then
          Dim compressedFiles As New List(Of String)
          'Kompromtuje
          Cursor.Current = Cursors.WaitCursor
          If Nastaveni.Lokalni.FilesToZipTogether(typVystupuSouboru) Then
            Dim strZipName As String = Nastaveni.Lokalni.GetFileNameFilesToZip(typVystupuSouboru, "Archive.zip")
            If Not toEmail Then
              ' For saving, a relative name is placed beside the first file. For e-mail it stays
              ' bare and ends up in a new temp folder.
              strZipName = IO.Path.Combine(IO.Path.GetDirectoryName(listOfFiles.Item(0)), strZipName)
            End If
            compressedFiles = CompressFilesAndReturnPaths(listOfFiles, False, strZipName)
          Else
            compressedFiles = CompressFilesAndReturnPaths(listOfFiles, True)
          End If


          'Zde čeká dokud nebude vytvořen archiv pro přílohu vytvářeného mailu. Ostatní to přeskočí a ani nečekají
          Dim i2 As Short
          i2 = 0
          ' Every archive is awaited, for up to 601 polls of 100 ms, about 60 s. An empty result
          ' list ends the wait at once.
          Do While compressedFiles.Exists(Function(f) Not File.Exists(f))
            Threading.Thread.Sleep(100)
            System.Windows.Forms.Application.DoEvents()
            i2 = i2 + 1
            If i2 > 600 Then
              Throw New Exception("Časový limit vypršel, soubory archivu <strong>pro přílohy zprávy</strong> nebyly vytvořeny!")
            End If
          Loop
          ' The file can appear before the tool has finished writing it, hence the extra 600 ms.
          Threading.Thread.Sleep(600)
          Windows.Forms.Application.DoEvents()
          Cursor.Current = Cursors.Default

          For Each soubor As String In listOfFiles
            ' Originals are deleted once the wait ends, including files that were skipped as
            ' missing; File.Delete does not throw for a missing path.
            IO.File.Delete(soubor)
          Next

          ' The caller's list now holds archive paths.
          listOfFiles = compressedFiles
        End If
      End If
    End If
  End Sub

  ''' <summary>
  ''' Keeps the first occurrence of each path in input order, comparing trimmed, lower-cased text;
  ''' each check scans the whole result list.
  ''' </summary>
  Private Shared Function GetUniqueFileNamesList(ByVal FilesToCompress As List(Of String)) As List(Of String)
    GetUniqueFileNamesList = New List(Of String)
    Dim TempItem As String
    Dim GoForward As Boolean = False

    For Each TempItemCheck As String In FilesToCompress
      GoForward = True
      For Each TempItem In GetUniqueFileNamesList
        If Trim(LCase(TempItemCheck)) = Trim(LCase(TempItem)) Then
          GoForward = False
          Exit For
        End If
      Next
      If GoForward Then GetUniqueFileNamesList.Add(TempItemCheck)
    Next

  End Function

#Region " CompressUtilityWorker to allow background run "

  Private Shared Sub CompressUtilityWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles CompressUtilityWorker.DoWork

    ' Blocks the worker thread until the tool exits. An exception from Start goes to e.Error in
    ' RunWorkerCompleted, which keeps it for Extract.
    Dim startInfo As System.Diagnostics.ProcessStartInfo = e.Argument
    Dim zipProcess As New System.Diagnostics.Process()
    zipProcess.StartInfo = startInfo
    zipProcess.Start()
    zipProcess.WaitForExit()

  End Sub

  Private Shared Sub CompressUtilityWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles CompressUtilityWorker.RunWorkerCompleted
    CompressUtilityWorkerError = e.Error

  End Sub

#End Region

End Class

Imports Microsoft.Win32
Imports Syvafen.Fenix.SpolecneKlient.WindowsInstaller
Imports Syvafen.Fenix.SpolecneKlient.Starter
Imports System.Text
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization
Namespace Installation
''' <summary>
''' All state is shared and filled by DetectProductInstallState. GetActualFenixVersionString reruns
''' detection while the cached path is empty, so without a detected path it detects on every call.
''' </summary>
Class InstallationTools

    Const FenixProductCode As String = "AE81B074-5F28-11D5-BC42-005004693E0C"
    Const FenixExeComponentId As String = "402034D7-6DE1-11D4-81FE-0050042E75FF"    ' GUID komponenty Kernel
    Const EncryptKey As String = "EB0F0B5E-962D-4624-A10C-7259AC8A5152"             ' klic pouzivany v metode SimpleXorCrypt (viz nize tato trida)

    ''' <summary>
    ''' Cesta nainstalovaneho produktu - A.Fenix.
    ''' Hodnota je inicializovana metodou DetectProductInstallState() z teto tridy.
    ''' </summary>
    Friend Shared installedProductTargetPathFenix As String = String.Empty

    ''' <summary>
    ''' Pomocna promenna udrzujici typ disku, na kterem je nainstalovana aplikace.
    ''' </summary>
    Private Shared installedProductTargetPathDriveType As IO.DriveType = IO.DriveType.Unknown

    ''' <summary>
    ''' Stav instalace produktu - A.Fenix.
    ''' Hodnota je inicializovana metodou DetectProductInstallState() z teto tridy.
    ''' </summary>
    Private Shared mainProductInstallState As MsiInstallState = MsiInstallState.Unknown

    ''' <summary>
    ''' Metoda, ktera zjisti informace o instalovane aplikaci (cesta instalace a stav instalace).
    ''' Pokud je nainstalovan i Frame, jsou zjisteny i jeho informace
    ''' </summary>
    Public Shared Sub DetectProductInstallState()
        ' Reset first so a failed or partial run never leaves values from an earlier call.
        installedProductTargetPathFenix = String.Empty
        installedProductTargetPathDriveType = IO.DriveType.Unknown
        mainProductInstallState = MsiInstallState.Unknown
        Try
            ' zjisteni aktualniho stavu instalace hlavniho produktu - Fenix -
            ' ! stav instalace je zmerovan vuci hlavni komponente (root component)
            mainProductInstallState = DetectProductInstallState(FenixProductCode, FenixExeComponentId, installedProductTargetPathFenix)
            ' Drive type is read only for an installed state. For the listed states it stays
            ' Unknown.
            If (mainProductInstallState <> MsiInstallState.Absent AndAlso _
                mainProductInstallState <> MsiInstallState.BadConfig AndAlso _
                mainProductInstallState <> MsiInstallState.Incomplete AndAlso _
                mainProductInstallState <> MsiInstallState.Advertised AndAlso _
                mainProductInstallState <> MsiInstallState.Unknown) Then
                ' pokud je produkt nainstalovan, zjisti aktualni hodnotu typu disku na kterem je nainstalovan
                ' (obrana proti instalaci aplikace na kartu, SSD disk a podobne diskove pameti)
                installedProductTargetPathDriveType = getProductTargetPathDriveType(installedProductTargetPathFenix)
            End If
        Catch ex As Exception
            ' The install state is not reset here, so it may keep a value read before the failure.
            installedProductTargetPathFenix = String.Empty
            installedProductTargetPathDriveType = IO.DriveType.Unknown
        End Try
        ' cesta z registru - pokud je nastavena, prebijeme jeji hodnotu elektronickou
        If CBool(ApplicationParams.Instance().GetLocalMachineInstallSettingValue("PouzitCestyZRegistru", "", "0")) Then
            Dim registryPath As String = ApplicationParams.Instance().GetLocalMachineInstallSettingValue("Path", "", "")
            If Not Object.Equals(registryPath, String.Empty) Then
                installedProductTargetPathFenix = registryPath
                installedProductTargetPathDriveType = getProductTargetPathDriveType(installedProductTargetPathFenix)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Metoda zjisti aktualni stav instalace pozadovaneho produktu
    ''' </summary>
    Private Shared Function DetectProductInstallState(ByVal ProductCode As String, ByVal RootComponentId As String, ByRef RootComponentInstallPath As String) As MsiInstallState
        ' get path to installed executable
        Dim componentPathValueLen As Object = CType(260, UInt32)           ' pocet prvku pro alokaci pameti, promenna je objectem kvuli nasledujicimu volani metody
        Dim componentPathValue As String = New String(" "c, 260)            ' rezervace mista pro vracenou hodnotu z msiinterop rozhrani
        Try
            ' ! aby funkce fungovala spravne KOMPONENTA DANE APLIKACE MUSI OBSAHOVAT
            ' REGISTROVANY SOUBOR (KeyPath) -> procedury se na tento soubor dotazuji zda je nainstalovana !!!
            Dim productStringId As String = "{" & ProductCode & "}"             ' V gridu StringId, nutny parametr pro vyhledani produktu instalatoru pro dalsi praci s nim (JAKO VSTUP)
            Dim componentStringId As String = "{" & RootComponentId & "}"      ' V gridu StringId, urci komponentu kterou je nutne instalovat, aby se produkt povazoval za instalovany (JAKO VSTUP)
            Dim componentInstallState As MsiInstallState = MsiInterop.MsiGetComponentPath(productStringId, componentStringId, componentPathValue, componentPathValueLen)
            ' extrakce pozadovane hodnoty z krajniho vraceneho pole - FENIX.EXE ? JE VYSTUP
            If componentPathValueLen <> 0 Then
                ' hodnota je vracena jako cesta k Fenix.exe
                ' takze odriznu nazev exe soubru a vratim jenom cestu k aplikaci
                RootComponentInstallPath = Path.GetDirectoryName(componentPathValue.Substring(0, componentPathValueLen))
            Else
                RootComponentInstallPath = String.Empty
            End If
            Return componentInstallState
        Catch
            RootComponentInstallPath = String.Empty
            Return MsiInstallState.Unknown
        End Try
    End Function

    ''' <summary>
    ''' Metoda zjisti typ disku, na kterem je nainstalovana cilova cesta programu
    ''' </summary>
    Private Shared Function getProductTargetPathDriveType(ByVal productTargetPath As String) As IO.DriveType
        If Object.Equals(productTargetPath, String.Empty) Then Return IO.DriveType.Unknown
        ' DriveInfo does not accept UNC paths, so they are answered as Network without it.
        If productTargetPath.StartsWith("\\") Then Return IO.DriveType.Network
        ' A relative path has an empty root, which DriveInfo rejects with an exception.
        Dim pathRoot As Object = IO.Path.GetPathRoot(productTargetPath)
        Dim di As New IO.DriveInfo(pathRoot)
        Return di.DriveType

    End Function

    ''' <summary>
    ''' Metoda vraci aktualni verzi Fenix z Fenix.exe (FileVersion)
    ''' </summary>
    ''' <returns>V pripade neuspechu vraci hodnotu Nothing</returns>
    Public Shared Function GetActualFenixVersion() As Version
        ' Nothing when no version string was found or a part is not an integer.
        Return parseProductVersionString(GetActualFenixVersionString)
    End Function

    ''' <summary>
    ''' Metoda vraci aktualni verzi Fenix z Fenix.exe (FileVersion)
    ''' </summary>
    Public Shared Function GetActualFenixVersionString() As String
        If installedProductTargetPathFenix = String.Empty Then DetectProductInstallState()
        ' 31.03.2016: oreznuto cteni z Fenix.exe kvuli neprehlednemu problemu s chybami "asset is invoked" u zakazniku
        ' verze je tedy nize dostupna pomoci cteni z registru
        Dim hfvVersion As String = GetActualFenixVersionFromHfvFile(installedProductTargetPathFenix)
        ' hfv.inf takes precedence. The Installer VersionString property is the fallback, and an
        ' empty string is returned when both fail.
        If Object.Equals(hfvVersion, String.Empty) Then
            Return GetProductPropertyValue(FenixProductCode, "VersionString", "")
        Else
            Return hfvVersion
        End If
    End Function

    ''' <summary>
    ''' Metoda vraci verzi instalace z hlavniho produktu - zdroj: hfv.inf - soubor
    ''' </summary>
    Private Shared Function GetActualFenixVersionFromHfvFile(ByVal targetPath As String) As String
        Try
            targetPath = Path.Combine(targetPath, "Bin\hfv.inf")
            ' Reading as ASCII turns every byte above 127 into '?', so only pure ASCII content
            ' survives the XOR decoding.
            Dim fileContent As Object = SimpleXorCrypt(File.ReadAllText(targetPath, Encoding.GetEncoding("ASCII")))
            ' ToLower keeps the length, so the index is valid in the original text and the tag
            ' match ignores case.
            Dim indexOfVersionEnd As Integer = fileContent.ToLower.IndexOf("</heliosfenixreleaseversioninfo>")
            If indexOfVersionEnd = -1 Then Return String.Empty
            ' Drops anything after the closing tag, which would make deserialization fail, e.g. a
            ' tag found at index 100 keeps 100 + 32 = 132 characters.
            fileContent = fileContent.Remove(indexOfVersionEnd + "</heliosfenixreleaseversioninfo>".Length)
            Dim xmlSerializer As New XmlSerializer(GetType(HeliosFenixReleaseVersionInfo))
            Dim textReader As XmlReader = New XmlTextReader(New StringReader(fileContent)) With {.DtdProcessing = DtdProcessing.Prohibit}
            Dim objRel As HeliosFenixReleaseVersionInfo = DirectCast(xmlSerializer.Deserialize(textReader), HeliosFenixReleaseVersionInfo)
            ' Only three parts, so the parsed Version gets revision 0.
            Return String.Format("{0}.{1}.{2}", objRel.VerMajor, objRel.VerMinor, objRel.VerPatch)
        Catch
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Metoda vraci pozadovanou hodnotu produktu, ktera je v instalatoru jako property
    ''' </summary>
    ''' <param name="ProductCode">GUID instalovaneho produktu (bez slozenych zavorek)</param>
    ''' <param name="PropertyName">Nazev pozadovane property</param>
    ''' <returns>Hodnotu jako string (ne numeric, date atd.). Pokud nelze hodnotu zjistit, vraci EmptyString.</returns>
    Public Shared Function GetProductPropertyValue(ByVal ProductCode As String, ByVal PropertyName As String, Optional ByVal DefaultValue As String = "") As String
        Dim valueSize As Object = CType(500, UInt32)                        ' promenna je typovana jako object kvuli nasledujicimu volani metody, musi zde muset byt
        Dim value As String = New String(" "c, 500)

        Try
            Dim productStringId As String = "{" & ProductCode & "}"
            Dim propertyStringId As String = PropertyName
            Dim installerResult As MsiError = MsiInterop.MsiGetProductInfo(productStringId, propertyStringId, value, valueSize)
            ' Any other result, or an exception, returns DefaultValue instead of the buffer.
            If installerResult = MsiError.Success Then
                Return value.Substring(0, valueSize)
            Else
                Return DefaultValue
            End If
        Catch ex As Exception
            Return DefaultValue
        End Try

    End Function

    ''' <summary>
    ''' Metoda vraci verzi parsovanou z textoveho retezce a oddeleneho delimitacni (".")
    ''' Maji byt prevzaty 4 hodnoty (vynecham ostatni)
    ''' </summary>
    Private Shared Function parseProductVersionString(ByVal versionString As String) As Version
        Dim major As Object = 0, minor As Object = 0, build As Object = 0, revision As Object = 0
        Dim iTmp As Integer = 0
        If Object.Equals(versionString, String.Empty) Then Return Nothing
        Dim versions As Object = versionString.Split(".")
        ' Parts after the fourth must still be integers but are ignored. Missing parts stay 0,
        ' e.g. "2.5.1" gives 2.5.1.0.
        For x As Integer = 0 To versions.Length - 1
            If Not Integer.TryParse(versions(x), iTmp) Then Return Nothing
            Select Case x
                Case 0
                    major = iTmp
                Case 1
                    minor = iTmp
                Case 2
                    build = iTmp
                Case 3
                    revision = iTmp
            End Select
        Next
        Return New Version(major, minor, build, revision)
    End Function

    ''' <summary>
    ''' Pomocna jednoducha metoda pro sifrovani/desifrovani textu
    ''' </summary>
    ''' <param name="inputText">Vstupni text</param>
    ''' <returns>Sifrovana/Desifrovana pozadovana hodnota</returns>
    Private Shared Function SimpleXorCrypt(ByVal inputText As String) As String
        ' XOR with the same key is its own inverse, so this one method both encrypts and decrypts.
        Dim keyLength As Object = EncryptKey.Length
        ' index klice ktery bude pouzit pro obsahovy posun znaku
        Dim index As Integer
        ' bajtove pole - i pro porovnavani klice ktery bude pretaceny
        Dim keyBytes() As Byte, textBytes() As Byte, currentKeyChar, currentTextChar As String
        ' vystupni promenna posunuteho textu
        Dim resultValue As Object = String.Empty
        ' posouvani textu po pismenech
        For i As Integer = 1 To inputText.Length

            ' The key position is 1-based and cycles. i Mod keyLength is 0 at each multiple and is
            ' raised to keyLength, e.g. with the 36-character key, i = 36 uses 36 and i = 37 uses
            ' 1.
            index = i Mod keyLength
            If (i Mod keyLength = 0) Then
                index -= (keyLength * -1)
            End If
            ' 1. aktualni znak klice
            currentKeyChar = EncryptKey.Substring(index - 1, 1)
            ' 2. prevedeni aktualniho znaku klice na bajty
            keyBytes = System.Text.Encoding.ASCII.GetBytes(currentKeyChar)
            ' 3. aktualni znak textu
            currentTextChar = inputText.Substring(i - 1, 1)
            ' 4. prevedeni aktualniho znaku textu na bajty
            textBytes = System.Text.Encoding.ASCII.GetBytes(currentTextChar)
            ' 5. Xor textoveho bajtu s aktualnim bajtem klice
            textBytes(0) = textBytes(0) Xor keyBytes(0)
            currentTextChar = System.Text.Encoding.ASCII.GetString(textBytes)
            ' 6. vystupni posunuty text pridam na vystup
            resultValue = resultValue + currentTextChar
        Next
        Return resultValue
    End Function

End Class
End Namespace

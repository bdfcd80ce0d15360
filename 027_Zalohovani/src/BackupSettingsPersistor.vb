''' <summary>
''' Stores the backup connection settings (login, password, backup path, database, server, flags and
''' temp folder) in the registry through ApplicationRegistry, and reads them back. On save, the
''' password goes only into the encoded "EPwd" value: it is first XOR-combined with a repeating key,
''' then written as a length-prefixed uppercase hex string, and the plain "Pwd" value is deleted or
''' blanked. On load, the steps run in reverse order, hex decoding first and then the same XOR,
''' falling back to plain "Pwd" when "EPwd" is empty. Boolean flags are stored as "1" or "0", and
''' any stored text other than "0" reads back as True.
''' </summary>
Friend Class BackupSettingsPersistor
    Private Const useWindowsAccountKey As String = "UseWindowsAccount"

    ' Key for the XOR cypher of the stored password
    Private Const EncryptKey As String = "<ENCRYPTION_KEY>"

    ''' <summary>
    ''' Fills every ByRef argument from the registry. The incoming value of tempDB is used as the
    ''' default for "DBTemp", so the caller must set it before calling.
    ''' </summary>
    Public Shared Sub NaplnHodnotyZRegistruMSDE( _
        ByRef sAdmin As String _
      , ByRef sPWD As String _
      , ByRef sBackupPath As String _
      , ByRef sDBName As String _
      , ByRef sServerName As String _
      , ByRef blnZmenaUmisteni As Boolean _
      , ByRef blnPreskocitValidaci As Boolean _
      , ByRef useWindowsAccount As Boolean _
      , ByRef tempDB As String _
      )
        Dim sEPwd As String
        Dim sTmp As String

        sAdmin = ApplicationRegistry.ReadMsdeValue("Admin", "sa")

        sEPwd = ApplicationRegistry.ReadMsdeValue("EPwd", "")
        ' An empty EPwd means no encoded password has been saved yet, so the plain-text "Pwd"
        ' value is used instead.
        If sEPwd = "" Then
            ' No Epwd
            sPWD = ApplicationRegistry.ReadMsdeValue("Pwd", "")
        Else
            ' Decodes the hex first and applies the XOR second, which is the reverse of the order
            ' used in UlozHodnotyDoRegistru.
            sPWD = SimpleXorCrypt(ConvertFromHexPwd(sEPwd))
        End If

        sBackupPath = ApplicationRegistry.ReadMsdeValue("BackupPath", "")
        sDBName = ApplicationRegistry.ReadMsdeValue("DBPath", "fenix")
        tempDB = ApplicationRegistry.ReadMsdeValue("DBTemp", tempDB)
        sServerName = ApplicationRegistry.ReadMsdeValue("ServerName", "(local)")
        sTmp = String.Empty
        sTmp = ApplicationRegistry.ReadMsdeValue("ZmenaUmisteni", "0")
        blnZmenaUmisteni = sTmp <> "0"

        ' This flag is read through ReadValue with an empty third argument rather than through
        ' ReadMsdeValue, and UlozHodnotyDoRegistru never writes it back.
        sTmp = ApplicationRegistry.ReadValue("PreskocitValidaci", "0", "")
        blnPreskocitValidaci = Convert.ToBoolean(IIf(sTmp <> "0", True, False))

        'changed 2008-09-25: Pokus o zabezpečení
        useWindowsAccount = readBooleanMsdeValue(useWindowsAccountKey, False)
    End Sub

    Private Shared Function readBooleanMsdeValue( _
        ByVal keyName As String _
      , ByVal defaultValue As Boolean _
      ) As Boolean

        Dim stringValue As String
        Dim defaultStringValue As String
        Dim result As Boolean

        ' The default is passed as its "1"/"0" text, so a missing value reads back as
        ' defaultValue.
        defaultStringValue = booleanToString(defaultValue)
        stringValue = ApplicationRegistry.ReadMsdeValue(keyName, defaultStringValue)
        result = stringToBoolean(stringValue)

        Return result
    End Function

    Public Shared Sub UlozHodnotyDoRegistru( _
        ByVal sAdmin As String _
      , ByVal sPWD As String _
      , ByVal sBackupPath As String _
      , ByVal sDBName As String _
      , ByVal sServerName As String _
      , ByVal blnZmenaUmisteni As Boolean _
      , ByVal useWindowsAccount As Boolean _
      , ByVal tempDB As String _
      )
        Dim sEPwd As String

        ApplicationRegistry.WriteMsdeValue("Admin", sAdmin)

        Try
            ' Removes the plain-text value so that only the encoded form remains. A missing key
            ' (OpenSubKey returns Nothing) or a missing value makes this throw, and the catch then
            ' blanks the value instead.
            Using msdeKey As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\VELTETRA\Fenix\Backup\MSDE\", True)
                msdeKey.DeleteValue("Pwd")
            End Using
        Catch
            ApplicationRegistry.WriteMsdeValue("Pwd", "")
        End Try

        ' XOR first, hex second. The hex form keeps the XOR output, which may contain control
        ' characters, as printable text in the registry.
        sEPwd = SimpleXorCrypt(sPWD)
        sEPwd = ConvertToHexPwd(sEPwd)
        ApplicationRegistry.WriteMsdeValue("EPwd", sEPwd)
        ApplicationRegistry.WriteMsdeValue("BackupPath", sBackupPath)
        ApplicationRegistry.WriteMsdeValue("DBPath", sDBName)
        ApplicationRegistry.WriteMsdeValue("ServerName", sServerName)
        ApplicationRegistry.WriteMsdeValue("ZmenaUmisteni", IIf(blnZmenaUmisteni, "1", "0").ToString())
        ApplicationRegistry.WriteMsdeValue("DBTemp", tempDB)
        writeBooleanMsdeValue(useWindowsAccountKey, useWindowsAccount)
    End Sub

    Private Shared Sub writeBooleanMsdeValue(ByVal keyName As String, ByVal value As Boolean)
        Dim stringValue As String

        stringValue = booleanToString(value)
        ApplicationRegistry.WriteMsdeValue(keyName, stringValue)
    End Sub

    Private Shared Function booleanToString(ByVal value As Boolean) As String
        Return IIf(value, "1", "0").ToString()
    End Function

    ''' <summary>
    ''' Any text other than "0", including an empty string, gives True.
    ''' </summary>
    Private Shared Function stringToBoolean(ByVal value As String) As Boolean
        Return value <> "0"
    End Function

    ''' <summary>
    ''' Expects two decimal digits giving the hex length, followed by that many hex digits. For
    ''' example, "04410F" gives iLen 4 and the substring "410F"; positions 0 and 2 then yield the
    ''' bytes 0x41 and 0x0F.
    ''' </summary>
    Public Shared Function ConvertFromHexPwd(ByVal hexPwd As String) As String
        ' Convert from Hex  
        Dim iLen As Integer
        Dim sTmpOut As String

        ' Read length of pwd from Hex
        iLen = Int32.Parse(hexPwd.Substring(0, 2))
        ' remove length
        hexPwd = hexPwd.Substring(2, iLen)

        ' Fetch the chars (two) per byte 
        Dim dataArray() As Byte = (From x As Integer In Enumerable.Range(0, iLen) Where x Mod 2 = 0 Select Convert.ToByte(hexPwd.Substring(x, 2), 16)).ToArray()

        sTmpOut = Text.Encoding.ASCII.GetString(dataArray)

        Return sTmpOut
    End Function

    Private Shared Function ConvertToHexPwd(ByVal ascPwd As String) As String
        ' Conver string charaters to array of bytes
        Dim bytes() As Byte = System.Text.Encoding.ASCII.GetBytes(ascPwd)

        Dim sb As New Text.StringBuilder(bytes.Length * 2)

        For Each b As Byte In bytes
            sb.AppendFormat("{0:x2}", b)
        Next

        Dim sRet As String
        ' The prefix counts hex digits, two per byte, padded to two places. For example, the bytes
        ' {0x41, 0x0F} become "04" & "410F".
        sRet = (bytes.Length * 2).ToString("00")
        sRet = sRet & sb.ToString.ToUpper
        Return sRet
    End Function

    ''' <summary>
    ''' XORs each character with the key character at the same position, wrapping around the key.
    ''' Because XOR undoes itself, the same call both encodes and decodes.
    ''' </summary>
    Public Shared Function SimpleXorCrypt( _
        ByVal inputText As String _
       ) As String

        Dim iKeyLen As Integer
        Dim i As Integer
        Dim iMod As Integer
        Dim bArryText() As Byte
        Dim bArryKey() As Byte
        Dim sTmpOutZ As String
        Dim sTmpOutS As String
        Dim sLastText As String

        sLastText = String.Empty
        iKeyLen = EncryptKey.Length

        For i = 1 To inputText.Length
            ' i is 1-based. When i is a multiple of the key length, Mod gives 0 and the correction
            ' raises it to iKeyLen, so iMod cycles from 1 to iKeyLen. With a key length of 3, i=3
            ' gives 3 (the last key character) and i=4 gives 1 (the first).
            iMod = i Mod iKeyLen
            If i Mod iKeyLen = 0 Then
                iMod = iMod - (iKeyLen * -1)
            End If

            sTmpOutZ = EncryptKey.Substring(iMod - 1, 1)
            bArryKey = System.Text.Encoding.ASCII.GetBytes(sTmpOutZ)

            sTmpOutS = inputText.Substring(i - 1, 1)
            bArryText = System.Text.Encoding.ASCII.GetBytes(sTmpOutS)

            ' Only byte 0 is used, since each character is encoded as a single ASCII byte.
            bArryText(0) = bArryText(0) Xor bArryKey(0)

            sTmpOutS = System.Text.Encoding.ASCII.GetString(bArryText)
            sLastText += sTmpOutS
        Next

        SimpleXorCrypt = sLastText
    End Function
End Class

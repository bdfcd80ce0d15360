' Reads and writes settings in the current user's registry branch through native registry calls,
' using paths built from a fixed root plus a section. The CtiReg/PisReg methods work on the
' application's own section under OwnerExe, on another application's section, or on the shared
' "!Spol" section. VymazNeprazdnyKlic, PrejmenujKlic, DelRegKey and DelRegValue delete or copy
' keys, and CtiRegObecny reads from any hive given a full path. OwnerExe must be set before any
' owner-based call; otherwise neniOwner shows an error box and the call does nothing. Readers
' create missing keys and may write the default back, so a read can change the registry.
Imports System.Windows.Forms

''' <summary>Třída pro map a čtení hodnot z registrů</summary>
''' <remarks>Duplicita tříd s důvodů oddělení spol. klienta od zbytku FENIXu.
''' Tato verze je upravena pro interní volání API (mísení Writeline a Writestring neumožňuje .NET)
''' USAGE:Dim cReg As CRegistr.CRegistr
''' cReg = new cRegistr()
''' cReg.OwnerEXE="BAN" 'Název EXE souboru aplikace, která provedl VŠE (pokud to bylo FENIX.EXE, pak název tohoto EXE)
''' cReg.CtiRegSpol(...)  nebo
''' cReg.CtiRegApl(...)  'rozhoduje, jestli došlo k aktivaci 1.ULOHA=fenix.exe nebo STARTUP=ban.exe
''' </remarks>
Public Class CRegistr
    'hive
    Enum KorenRegistru
        ''' <summary>
        ''' These predefined hive handle values are passed directly as the root key.
        ''' HKEY_CURRENT_USER is hard-coded everywhere except CtiRegObecny, which takes the root as
        ''' a parameter.
        ''' </summary>
        HKEY_CLASSES_ROOT = &H80000000
        HKEY_CURRENT_USER = &H80000001
        HKEY_LOCAL_MACHINE = &H80000002
    End Enum
    'mapovací konstanty
    Const REG_NONE As Integer = 0
    ''' <summary>
    ''' These are compared with the type reported by regQueryValueEx in CtiRegObecny. Every write
    ''' call stores REG_SZ.
    ''' </summary>
    Const REG_SZ As Integer = 1
    Const REG_BINARY As Integer = 3
    Const REG_DWORD As Integer = 4
    Const REG_EXPAND_SZ As Integer = 2
    Const REG_MULTI_SZ As Integer = 7
    'další konstanty
    Const KEY_SET_VALUE As Integer = &H2
    Const ERROR_SUCCESS As Integer = 0
    Const ERROR_ACCESS_DENIED As Integer = 5
    Const ERROR_BADDB As Integer = 1009
    Const ERROR_BADKEY As Integer = 1010
    Const ERROR_CANTOPEN As Integer = 1011
    Const ERROR_CANTREAD As Integer = 1012
    Const ERROR_CANTWRITE As Integer = 1013
    Const ERROR_REGISTRY_RECOVERED As Integer = 1014
    Const ERROR_REGISTRY_CORRUPT As Integer = 1015
    Const ERROR_REGISTRY_IO_FAILED As Integer = 1016
    ''' <summary>
    ''' The trailing backslash lets callers append a name directly, e.g. FenixNode &amp; "BAN" &amp;
    ''' "\" &amp; sekce.
    ''' </summary>
    Const FenixNode As String = "Software\VELTETRA\Fenix\"
    ''' <summary>
    ''' Holds the name of the application's own subkey. It stays empty until OwnerExe is set, and
    ''' neniOwner treats empty as not initialised.
    ''' </summary>
    Private mvarOwnerEXE As String = ""

#Region "Obecné funkce"
    ''' <summary>
    ''' Deletes FenixNode &amp; subkey together with all its subkeys and values via the shell
    ''' helper, without the OwnerExe check. Returns the native result code, which is 0 on success.
    ''' </summary>
    Public Function VymazNeprazdnyKlic(ByVal subkey As String) As Integer
        Dim lret As Integer
        Dim sKey As String
        lret = CRegistr.KorenRegistru.HKEY_CURRENT_USER
        sKey = FenixNode & subkey
        lret = Syvafen.Fenix.Internals.SafeNative.shlwapi.sHDeleteKey(lret, sKey)
        Return lret
    End Function

    ''' <summary>
    ''' Copies rather than moves. The new key is created or opened, the whole tree of the old key is
    ''' copied into it, and the old key stays in place. A caller wanting a true rename must delete
    ''' the old key afterwards, e.g. with VymazNeprazdnyKlic. Returns the create error if creation
    ''' fails, otherwise the copy result; the close result is ignored.
    ''' </summary>
    Public Function PrejmenujKlic(ByVal starejmeno As String, ByVal novejmeno As String) As Integer
        Dim lret As Integer
        Dim ukaztret As Integer
        Dim klic As Integer
        Dim sKey As String
        ukaztret = CRegistr.KorenRegistru.HKEY_CURRENT_USER
        sKey = FenixNode & novejmeno
        lret = Syvafen.Fenix.Internals.SafeNative.advapi32.regCreateKey(ukaztret, sKey, klic)
        If lret = ERROR_SUCCESS Then
            ukaztret = CRegistr.KorenRegistru.HKEY_CURRENT_USER
            sKey = FenixNode & starejmeno
            lret = Syvafen.Fenix.Internals.SafeNative.shlwapi.sHCopyKey(ukaztret, sKey, klic, 0)
            ' The handle exists only when creation succeeded, so it is closed only in this branch.
            Syvafen.Fenix.Internals.SafeNative.advapi32.regCloseKey(klic)
        End If
        Return lret
    End Function

    Public Function DelRegKey(ByVal sekce As String) As Integer
        Dim lret As Integer
        Dim temptot As Integer = ERROR_SUCCESS
        Dim hkey As Integer
        Dim sKey As String

        ' If OwnerExe is unset, the function returns 0 without touching the registry, so a 0
        ' result does not prove anything was deleted.
        If neniOwner() Then
            Return temptot
        End If
        lret = CRegistr.KorenRegistru.HKEY_CURRENT_USER
        sKey = FenixNode & mvarOwnerEXE
        lret = Syvafen.Fenix.Internals.SafeNative.advapi32.regOpenKeyEx(lret, sKey, 0, KEY_SET_VALUE, hkey)
        If lret = ERROR_SUCCESS Then
            lret = Syvafen.Fenix.Internals.SafeNative.advapi32.regDeleteKey(hkey, sekce)
            ' The result is the sum of the delete and close codes. For example, delete failing
            ' with 5 and close succeeding gives 5. A nonzero sum cannot in general be split back
            ' into its parts; only 0 means both calls succeeded.
            temptot = temptot + lret
            lret = Syvafen.Fenix.Internals.SafeNative.advapi32.regCloseKey(hkey)
            DelRegKey = temptot + lret
        Else
            ' If opening fails, the open error is returned unchanged.
            DelRegKey = temptot + lret
        End If
    End Function

    ''' <summary>
    ''' Follows the same pattern as DelRegKey one level deeper: it opens owner\sekce and deletes
    ''' value polozka. It returns 0 when OwnerExe is unset, otherwise the summed delete and close
    ''' codes.
    ''' </summary>
    Public Function DelRegValue(ByVal sekce As String, ByVal polozka As String) As Integer
        Dim lret As Integer
        Dim temptot As Integer = ERROR_SUCCESS
        Dim hkey As Integer
        Dim sKey As String

        If neniOwner() Then
            Return temptot
        End If
        lret = CRegistr.KorenRegistru.HKEY_CURRENT_USER
        sKey = FenixNode & mvarOwnerEXE & "\" & sekce
        lret = Syvafen.Fenix.Internals.SafeNative.advapi32.regOpenKeyEx(lret, sKey, 0, KEY_SET_VALUE, hkey)
        If lret = ERROR_SUCCESS Then
            lret = Syvafen.Fenix.Internals.SafeNative.advapi32.regDeleteValue(hkey, polozka)
            temptot = temptot + lret
            lret = Syvafen.Fenix.Internals.SafeNative.advapi32.regCloseKey(hkey)
            DelRegValue = temptot + lret
        Else
            DelRegValue = temptot + lret
        End If
    End Function

    ''' <summary>
    ''' sekce is the full path under koren, with no FenixNode prefix. The first query passes no
    ''' buffer, only to learn the value's type and size, and that type selects the branch below. If
    ''' the key cannot be created or opened, the trimmed default is returned.
    ''' </summary>
    Public Function CtiRegObecny(ByVal koren As KorenRegistru, ByVal sekce As String, ByVal polozka As String, ByVal defhodnota As String) As String
        Dim lret As Integer
        Dim lhkey As Integer
        Dim i As Integer
        Dim lhod As Integer
        Dim sJmeno As String
        Dim lType As Integer
        Dim lLen As Integer

        CtiRegObecny = String.Empty
        sJmeno = ""
        CtiRegObecny = defhodnota

        ' regCreateKey opens the key or creates it if missing, so reading a nonexistent path
        ' leaves an empty key behind.
        lret = Syvafen.Fenix.Internals.SafeNative.advapi32.regCreateKey(koren, sekce, lhkey)
        If lret = ERROR_SUCCESS Then
            i = Syvafen.Fenix.Internals.SafeNative.advapi32.regQueryValueEx(lhkey, polozka, 0, lType, 0, lLen)
            Select Case lType
                Case REG_SZ, REG_EXPAND_SZ
                    ' A length under 2 means at most the terminator is stored. In that case the
                    ' default is written back as REG_SZ so later reads find it, and it is returned
                    ' trimmed.
                    If lLen < 2 Then
                        sJmeno = defhodnota
                        i = Syvafen.Fenix.Internals.SafeNative.advapi32.regSetValueEx(lhkey, polozka, 0, REG_SZ, sJmeno, sJmeno.Length + 1)
                    Else
                        ' The buffer is filled with spaces, one unit longer than lLen. Left keeps
                        ' lLen - 1 characters to drop the terminator, so "abc" stored with length
                        ' 4 comes back as "abc".
                        sJmeno = New String("" & Microsoft.VisualBasic.Chr(32), lLen + 1)
                        i = Syvafen.Fenix.Internals.SafeNative.advapi32.regQueryValueEx(lhkey, polozka, 0, lType, sJmeno, lLen)
                        sJmeno = Microsoft.VisualBasic.Left(sJmeno, lLen - 1)
                    End If
                    CtiRegObecny = sJmeno.Trim
                Case REG_DWORD
                    ' A shorter-than-expected entry falls back to Val of the default, which parses
                    ' the leading number: "12x" gives 12 and "" gives 0. This default is not
                    ' written back.
                    If lLen < 2 Then
                        lhod = CInt(Val(defhodnota))
                    Else
                        sJmeno = New String("" & Microsoft.VisualBasic.Chr(32), lLen + 1)
                        ' The DWORD is read straight into lhod and returned as decimal text.
                        i = Syvafen.Fenix.Internals.SafeNative.advapi32.regQueryValueEx(lhkey, polozka, 0, lType, lhod, lLen)
                    End If
                    CtiRegObecny = lhod.ToString
                Case Else
                    ' Other types, REG_NONE included, are returned without trimming or removing
                    ' the terminator. A default chosen here is neither written back nor trimmed.
                    If lLen < 1 Then
                        sJmeno = defhodnota
                    Else
                        sJmeno = New String("" & Microsoft.VisualBasic.Chr(32), lLen + 1)
                        i = Syvafen.Fenix.Internals.SafeNative.advapi32.regQueryValueEx(lhkey, polozka, 0, lType, sJmeno, lLen)
                    End If
                    CtiRegObecny = sJmeno
            End Select
            Syvafen.Fenix.Internals.SafeNative.advapi32.regCloseKey(lhkey)
        Else
            'nepodařilo se založit/nalézt klíč v registru
            CtiRegObecny = defhodnota.Trim
        End If
    End Function

    ''' <summary>
    ''' When OwnerExe is empty, this shows a modal error box and returns True, and callers then skip
    ''' their work. The box appears again on each such call.
    ''' </summary>
    Private Function neniOwner() As Boolean
        Dim ret As Boolean = False
        If mvarOwnerEXE = "" Then
            Dim message = "Objekt třídy cRegistr nebyl správně inicializován!" & vbNewLine & "Opravte ve zdrojovém kódu aplikace!"
            MessageBox.Show(message, "Nelze pracovat s registrační databází!", MessageBoxButtons.OK, MessageBoxIcon.Error) 'Předpokládám že 16 = vbCritical
            ret = True
        End If

        Return ret 'Pokud bylo všechno OK, vrátí FALSE
    End Function

    Public Property OwnerExe() As String
        Get
            OwnerExe = mvarOwnerEXE
        End Get
        Set(ByVal Value As String)
            mvarOwnerEXE = Value
        End Set
    End Property
#End Region

#Region "Obecná Fenix nastavení"
    'Sub definovaná pouze z důvodu akt. defaultní hodnoty
    Public Sub PisRegSpol(ByVal sekce As String, ByVal polozka As String, ByVal hodnota As String)
        Dim lret As Integer
        Dim hkey As Integer
        Dim sKey As String
        ' The shared "!Spol" section does not depend on OwnerExe, so no owner check is made.
        ' Create and set errors are not reported.
        sKey = FenixNode & "!Spol" & "\" & sekce
        lret = Syvafen.Fenix.Internals.SafeNative.advapi32.regCreateKey(CRegistr.KorenRegistru.HKEY_CURRENT_USER, sKey, hkey)
        Dim value As String
        ' An empty value is stored as a single space. Its stored length is then 2, so the readers'
        ' under-2 test does not replace it with a default, and their Trim turns it back into "".
        value = If(hodnota.Length = 0, " ", hodnota)
        lret = Syvafen.Fenix.Internals.SafeNative.advapi32.regSetValueEx(hkey, polozka, 0, REG_SZ, value, value.Length + 1)
        Syvafen.Fenix.Internals.SafeNative.advapi32.regCloseKey(hkey)
    End Sub
    Public Function CtiRegSpol(ByVal sekce As String, ByVal polozka As String, Optional ByVal defhodnota As String = "") As String
        Dim hkey, lL As Integer
        Dim txtstr As String = ""
        Dim retcode As Integer
        Dim defhodnotas As String = ""
        ' IIf with a constant False always yields defhodnota.
        defhodnotas = IIf(False, " ", defhodnota)
        retcode = Syvafen.Fenix.Internals.SafeNative.advapi32.regCreateKey(CRegistr.KorenRegistru.HKEY_CURRENT_USER, FenixNode & "!Spol" & "\" & sekce, hkey)
        If retcode = ERROR_SUCCESS Then
            retcode = Syvafen.Fenix.Internals.SafeNative.advapi32.regQueryValueEx(hkey, polozka, 0, REG_SZ, 0, lL)
            ' And between a Boolean and an Integer makes this true only when lL is under 2 and the
            ' trimmed default is non-empty. A missing or empty value with default "X" stores and
            ' returns "X"; with a blank default, the else branch returns "".
            If lL < 2 And defhodnotas.Trim.Length Then
                txtstr = defhodnotas
                retcode = Syvafen.Fenix.Internals.SafeNative.advapi32.regSetValueEx(hkey, polozka, 0, REG_SZ, txtstr, txtstr.Length + 1)
            Else : txtstr = New String("" & Chr(32), lL + 1)
                retcode = Syvafen.Fenix.Internals.SafeNative.advapi32.regQueryValueEx(hkey, polozka, 0, REG_SZ, txtstr, lL)
                ' When lL is 0 the cut is skipped, and the one-space buffer trims to "".
                If lL > 0 Then txtstr = Left(txtstr, lL - 1)
            End If
            Syvafen.Fenix.Internals.SafeNative.advapi32.regCloseKey(hkey)
            ' Values are trimmed on return, so callers never see leading or trailing spaces stored
            ' in the registry.
            CtiRegSpol = txtstr.Trim
        Else : CtiRegSpol = defhodnotas.Trim
        End If
    End Function

    Public Sub PisRegApl(ByVal sekce As String, ByVal polozka As String, ByVal hodnota As String)
        ' Does nothing when OwnerExe is unset. Like PisRegSpol, it stores an empty value as a
        ' space.
        If Not neniOwner() Then
            Dim lret As Integer
            Dim hkey As Integer
            Dim sKey As String
            sKey = FenixNode & mvarOwnerEXE & "\" & sekce
            lret = Syvafen.Fenix.Internals.SafeNative.advapi32.regCreateKey(CRegistr.KorenRegistru.HKEY_CURRENT_USER, sKey, hkey)
            Dim value As String
            value = If(hodnota.Length = 0, " ", hodnota)
            lret = Syvafen.Fenix.Internals.SafeNative.advapi32.regSetValueEx(hkey, polozka, 0, REG_SZ, value, value.Length + 1)
            Syvafen.Fenix.Internals.SafeNative.advapi32.regCloseKey(hkey)
        End If
    End Sub
    Public Sub PisRegJinaApl(ByVal apl As String, ByVal sekce As String, ByVal polozka As String, ByVal hodnota As String)
        Dim lret As Integer
        Dim hkey As Integer
        Dim sKey As String
        ' apl names another application's section directly, so no owner check is made.
        sKey = FenixNode & apl & "\" & sekce
        lret = Syvafen.Fenix.Internals.SafeNative.advapi32.regCreateKey(CRegistr.KorenRegistru.HKEY_CURRENT_USER, sKey, hkey)
        Dim value As String
        value = If(hodnota.Length = 0, " ", hodnota)
        lret = Syvafen.Fenix.Internals.SafeNative.advapi32.regSetValueEx(hkey, polozka, 0, REG_SZ, value, value.Length + 1)
        Syvafen.Fenix.Internals.SafeNative.advapi32.regCloseKey(hkey)
    End Sub
    Public Function CtiRegJinaApl(ByVal apl As String, ByVal sekce As String, ByVal polozka As String, Optional ByVal defhodnota As String = "") As String
        Dim hkey, lL As Integer
        Dim txtstr As String = ""
        Dim retcode As Integer
        Dim defhodnotas As String = ""
        defhodnotas = IIf(False, " ", defhodnota)
        ' Reads another application's section exactly as CtiRegSpol reads the shared one,
        ' including writing a non-blank default back when the value is missing or empty.
        retcode = Syvafen.Fenix.Internals.SafeNative.advapi32.regCreateKey(CRegistr.KorenRegistru.HKEY_CURRENT_USER, FenixNode & apl & "\" & sekce, hkey)
        If retcode = ERROR_SUCCESS Then
            retcode = Syvafen.Fenix.Internals.SafeNative.advapi32.regQueryValueEx(hkey, polozka, 0, REG_SZ, 0, lL)
            If lL < 2 And defhodnotas.Trim.Length Then
                txtstr = defhodnotas
                retcode = Syvafen.Fenix.Internals.SafeNative.advapi32.regSetValueEx(hkey, polozka, 0, REG_SZ, txtstr, txtstr.Length + 1)
            Else : txtstr = New String("" & Chr(32), lL + 1)
                retcode = Syvafen.Fenix.Internals.SafeNative.advapi32.regQueryValueEx(hkey, polozka, 0, REG_SZ, txtstr, lL)
                If lL > 0 Then txtstr = Left(txtstr, lL - 1)
            End If
            Syvafen.Fenix.Internals.SafeNative.advapi32.regCloseKey(hkey)
            CtiRegJinaApl = txtstr.Trim
        Else : CtiRegJinaApl = defhodnotas.Trim
        End If
    End Function

    Public Function CtiRegApl(ByVal sekce As String, ByVal polozka As String, Optional ByVal defhodnota As String = "") As String
        Dim hkey, lL As Integer
        Dim txtstr As String = ""
        Dim retcode As Integer
        Dim defhodnotas As String = ""
        ' Returns String.Empty rather than the default when OwnerExe is unset. Otherwise it reads
        ' the owner's section with the same default write-back as CtiRegSpol.
        If neniOwner() Then
            Return String.Empty
        End If
        defhodnotas = IIf(False, " ", defhodnota)
        retcode = Syvafen.Fenix.Internals.SafeNative.advapi32.regCreateKey(CRegistr.KorenRegistru.HKEY_CURRENT_USER, FenixNode & mvarOwnerEXE & "\" & sekce, hkey)
        If retcode = ERROR_SUCCESS Then
            retcode = Syvafen.Fenix.Internals.SafeNative.advapi32.regQueryValueEx(hkey, polozka, 0, REG_SZ, 0, lL)
            If lL < 2 And defhodnotas.Trim.Length Then
                txtstr = defhodnotas
                retcode = Syvafen.Fenix.Internals.SafeNative.advapi32.regSetValueEx(hkey, polozka, 0, REG_SZ, txtstr, txtstr.Length + 1)
            Else : txtstr = New String("" & Chr(32), lL + 1)
                retcode = Syvafen.Fenix.Internals.SafeNative.advapi32.regQueryValueEx(hkey, polozka, 0, REG_SZ, txtstr, lL)
                If lL > 0 Then txtstr = Left(txtstr, lL - 1)
            End If
            Syvafen.Fenix.Internals.SafeNative.advapi32.regCloseKey(hkey)
            CtiRegApl = txtstr.Trim
        Else : CtiRegApl = defhodnotas.Trim
        End If
    End Function
#End Region
End Class

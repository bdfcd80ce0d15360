Imports Syvafen.Fenix.SpolecneKlient.Routines.StringRoutines

''' <summary>
''' Reads and writes per-user application settings in the Windows registry and joins key paths.
''' Application values live under conAppNode plus the application name and an optional subkey,
''' shared values live under conSpolNode, and policy values live under a fixed HKEY_LOCAL_MACHINE
''' path. Every read goes through ctiRegValue, which applies the default-value rules. Combine and
''' the two delimiter helpers normalize backslashes between path parts.
''' </summary>
Public Class Registr
    Private Const conSpolNode As String = "HKEY_CURRENT_USER\Software\VELTETRA\Fenix\!Spol\"
    Private Const conAppNode As String = "HKEY_CURRENT_USER\Software\VELTETRA\Fenix\"
    Private Const _keyDelimiter As String = "\"

    Public Shared Function Combine(key As String, subKey As String) As String
        ' Blank parts are dropped and exactly one backslash is kept at the join, so
        ' Combine("Software\", "\Fenix") gives Software\Fenix.
        If IsBlank(key) Then
            Return RemoveLeadingDelimiter(subKey)
        ElseIf IsBlank(subKey) Then
            Return RemoveTrailingDelimiter(key)
        Else
            Return RemoveTrailingDelimiter(key) & _keyDelimiter & RemoveLeadingDelimiter(subKey)
        End If
    End Function

    Public Shared Function RemoveTrailingDelimiter(key As String) As String
        If key Is Nothing Then
            Return String.Empty
        End If

        ' Only one trailing backslash is removed, and a null key becomes an empty string.
        If key.EndsWith(_keyDelimiter) Then
            Return key.Substring(0, key.Length - 1)
        Else
            Return key
        End If
    End Function

    Public Shared Function RemoveLeadingDelimiter(key As String) As String
        If key Is Nothing Then
            Return String.Empty
        End If

        If key.StartsWith(_keyDelimiter) Then
            Return key.Substring(1)
        Else
            Return key
        End If
    End Function


    Public Shared Function Exists(key As Microsoft.Win32.RegistryKey, subKey As String) As Boolean
        If key Is Nothing Then Throw New ArgumentNullException("key")

        ' A blank subkey means the key itself, which already exists because it is open.
        If IsBlank(subKey) Then Return True
        ' OpenSubKey returns Nothing for a missing subkey, and the opened key is disposed right
        ' after the check.
        Using reg = key.OpenSubKey(subKey)
            Return reg IsNot Nothing
        End Using
    End Function

    ''' <summary>
    ''' Na základě HKEY_CURRENT_USER vrací option pro konkrétní aplikaci a podklíč, případně Default hodnotu
    ''' </summary>
    Public Shared Function CtiReg(AppName As String, ValueName As String, Optional DefValue As String = "", Optional Podklic As String = "") As String
        ' A non-empty Podklic is appended after a backslash. For example, AppName X with Podklic Y
        ' reads from the Fenix\X\Y key under HKEY_CURRENT_USER.
        Return ctiRegValue(conAppNode & AppName & IIf(Len(Podklic) > 0, "\" & Podklic, ""), ValueName, DefValue)
    End Function
    ''' <summary>
    ''' V HKEY_CURRENT_USER zapisuje option pro konkrétní aplikaci a podklíč
    ''' </summary>
    Public Shared Sub PisReg(AppName As String, ValueName As String, Value As String, Optional TypHodnoty As Microsoft.Win32.RegistryValueKind = Microsoft.Win32.RegistryValueKind.String, Optional Podklic As String = "")
        My.Computer.Registry.SetValue(conAppNode & AppName & IIf(Len(Podklic) > 0, "\" & Podklic, ""), ValueName, Value, TypHodnoty)
    End Sub

    ''' <summary>
    ''' V register se můžou ukládat společná nastavení pro naši složku na disku, ale aplikace která spolupracuje s naší ortodoxní složkou
    ''' </summary>
    Public Shared Sub PisSpolReg(ValueName As String, Value As String, Optional TypHodnoty As Microsoft.Win32.RegistryValueKind = Microsoft.Win32.RegistryValueKind.String, Optional SubKey As String = "")
        ' SubKey is appended with no separator, so a nested subkey must be written without a
        ' leading backslash.
        My.Computer.Registry.SetValue(conSpolNode & SubKey, ValueName, Value, TypHodnoty)
    End Sub

    ''' <summary>
    ''' Přečte hodnotu z registru pro společnou řadu, tedy která se týkám se více aplikací spadajících pod jeden partnerský adresář.
    ''' </summary>
    ''' <returns>Vrací defValue pokud hodnota Null</returns>
    Public Shared Function CtiSpolReg(ValueName As String, Optional DefValue As String = "", Optional SubKey As String = "") As String
        Return ctiRegValue(conSpolNode & SubKey, ValueName, DefValue)
    End Function

    Public Shared Function CtiObecnyReg(Node As String, ValueName As String, Optional DefValue As String = "") As String
        Return ctiRegValue(Node, ValueName, DefValue)
    End Function

    Public Shared Function CtiPolicyReg(ValueName As String, Optional DefValue As String = "") As String
        Return CtiObecnyReg("HKEY_LOCAL_MACHINE\SOFTWARE\Policies\Syvafen\Fenix", ValueName, DefValue)
    End Function

    Private Shared Function ctiRegValue(Node As String, ValueName As String, Optional DefValue As String = "") As String
        Dim vratit As String = DefValue

        ' GetValue returns Nothing when the key path does not exist, and returns DefValue when
        ' only the value is missing.
        Dim val As Object = My.Computer.Registry.GetValue(Node, ValueName, DefValue)

        If val Is Nothing Then
            vratit = DefValue
        Else
            vratit = val.ToString
            ' A stored empty string is replaced by DefValue only when DefValue is all digits. For
            ' example, a default of 30 turns an empty value into 30, while a default of abc leaves
            ' it empty.
            If vratit = String.Empty AndAlso DefValue.Length > 0 AndAlso DefValue.All(AddressOf Char.IsDigit) Then
                vratit = DefValue
            End If
        End If

        Return vratit
    End Function
End Class

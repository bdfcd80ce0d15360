' Enumerates the saved logon profiles from the current user's registry, optionally keeping only
' those created from ODBC sources, and can create such profiles from the ODBC settings. When ODBC
' profiles are requested, the private DejSeznamProfilu reads the list and calls
' DoplnSeznamOdbcProfiluu, which saves a LogonProfile for each new SQL Server or Oracle source. If
' anything was added, it reads the list once more. Auto-creation is governed by the
' LogonProfilesAutoFill registry value, which is created as enabled when absent. Odstranit deletes
' a profile's subkey, and DejProvideraDleNazvu turns a provider name into the enum.
Imports Microsoft.Win32
Imports Syvafen.Fenix.SpolecneKlient.SpojeniDb
Friend Class LogonProfileList
    ''' <summary>
    ''' Absolute path under HKEY_CURRENT_USER used for enumerating and deleting; individual values
    ''' are read through Registr with the relative LogonProfile.LP.
    ''' </summary>
    Private Const NODE_LOGON_PROFILES As String = "Software\VELTETRA\Fenix\!Spol\LogonProfiles\"

    ''' <summary>
    ''' All saved profiles, with no ODBC filter and no auto-fill.
    ''' </summary>
    Friend Shared Function DejSeznamProfilu() As List(Of LogonProfile)
        Return DejSeznamProfilu(False, False)
    End Function

    Friend Shared Function DejSeznamProfilu(ByVal needProfileWithOdbc As Boolean) As List(Of LogonProfile)
        Return DejSeznamProfilu(needProfileWithOdbc, False)
    End Function

    ''' <summary>
    ''' vbRefill marks the second pass after auto-fill, so the fill step runs at most once per call.
    ''' A missing profiles node yields an empty list rather than an error.
    ''' </summary>
    Private Shared Function DejSeznamProfilu(Optional ByVal needProfileWithOdbc As Boolean = False, Optional ByVal vbRefill As Boolean = False) As List(Of LogonProfile)
        Dim pass As New List(Of LogonProfile)
        Dim oLogonP As LogonProfile

        Dim key As RegistryKey
        key = Registry.CurrentUser.OpenSubKey(NODE_LOGON_PROFILES)

        If Not key Is Nothing Then
            '  Pokud existuje subklíč LogonProfile, načte 
            Dim SubKeys() As String = key.GetSubKeyNames
            If Not SubKeys Is Nothing Then
                Try
                    '  Pro každý subklíč načti hodnoty
                    For i As Int16 = 0 To SubKeys.Length - 1
                        oLogonP = New LogonProfile
                        With oLogonP
                            .Nazev = SubKeys(i)
                            .Server = Registr.CtiSpolReg("Server", , LogonProfile.LP & .Nazev)
                            .Databaze = Registr.CtiSpolReg("Databaze", , LogonProfile.LP & .Nazev)
                            .Login = Registr.CtiSpolReg("Login", , LogonProfile.LP & .Nazev)
                            .Pwd = SpojeniDb.DecryptPwd(Registr.CtiSpolReg("Pwd", , LogonProfile.LP & .Nazev))
                            .Provider = Registr.CtiSpolReg("Provider", , LogonProfile.LP & .Nazev)
                            .Integrated = Registr.CtiSpolReg("Integrated", , LogonProfile.LP & .Nazev)
                            .FromOdbc = Registr.CtiSpolReg("Z ODBC", "False", LogonProfile.LP & .Nazev)
                        End With

                        Dim pridat As Boolean = True
                        ' With needProfileWithOdbc, profiles not marked "Z ODBC" are skipped;
                        ' otherwise every subkey is returned.
                        If needProfileWithOdbc And Not oLogonP.FromOdbc Then
                            pridat = False
                        End If
                        If pridat = True Then
                            pass.Add(oLogonP)
                        End If

                    Next

                Catch ex As Exception
                    Throw New Exception("Chyba při načítání uložených profilů", ex)
                End Try
            End If
        End If
        If needProfileWithOdbc AndAlso Not vbRefill Then
            ' No matching profile forces reading all ODBC settings of the supported types.
            ' Otherwise only the sources from GetOdbcConnectList are read. Sources are matched
            ' against every saved profile, so a manual profile of a source's name stays as it is.
            Dim vbIsEmpty As Boolean = pass.Count = 0
            ' The parameterless overload passes the full unfiltered list, so a manual profile with
            ' a source's name also blocks creation. Example: with no ODBC profiles saved,
            ' vbIsEmpty is True and forces a scan of all SQL Server and Oracle ODBC settings. If
            ' three sources are found and one shares a name with a manual profile, two profiles
            ' are saved, addedCount is 2, and the list is read again with vbRefill True.
            Dim addedCount As Integer = DoplnSeznamOdbcProfiluu(DejSeznamProfilu(), vbIsEmpty)
            If addedCount > 0 Then
                pass = DejSeznamProfilu(needProfileWithOdbc, True)
            End If
        End If

        Return pass
    End Function

    ''' <summary>
    ''' Maps an exact enum member name to that member; any other text, including empty, gives
    ''' Unknown.
    ''' </summary>
    Friend Shared Function DejProvideraDleNazvu(ByVal NazevProvidera As String) As SpojeniDb.ESupportedProviders
        Select Case NazevProvidera
            Case SpojeniDb.ESupportedProviders.MSSQL_OLEDB.ToString
                Return SpojeniDb.ESupportedProviders.MSSQL_OLEDB
            Case SpojeniDb.ESupportedProviders.Oracle_MS_OLEDB.ToString
                Return SpojeniDb.ESupportedProviders.Oracle_MS_OLEDB
            Case SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB.ToString
                Return SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB
            Case Else
                Return SpojeniDb.ESupportedProviders.Unknown
        End Select
    End Function

    ''' <summary>
    ''' Does nothing if the profiles node is absent; otherwise RegistryKey.DeleteSubKey throws if
    ''' the named subkey is missing or has subkeys of its own.
    ''' </summary>
    Friend Shared Sub Odstranit(ByVal LogonProfile As LogonProfile)
        Dim key As RegistryKey = Registry.CurrentUser.OpenSubKey(NODE_LOGON_PROFILES, True)
        If Not key Is Nothing Then
            key.DeleteSubKey(LogonProfile.Nazev)
        End If
    End Sub

    ''' <summary>
    ''' Saves a profile for each ODBC source of the two supported providers whose SourceName matches
    ''' no Nazev in currentProfiles. It returns how many were saved, or 0 when auto-fill is off.
    ''' vbForce scans all ODBC settings; otherwise only the DSN names from
    ''' SpojeniDb.GetOdbcConnectList are looked up.
    ''' </summary>
    Friend Shared Function DoplnSeznamOdbcProfiluu(ByVal currentProfiles As List(Of LogonProfile), Optional ByVal vbForce As Boolean = False) As Integer
        If getIfLogonProfilesAutoFill() = False Then Return 0

        Dim odbcSettingsList As New Starter.OdbcSettingsList
        Dim filterConnectionTypes As New List(Of SpojeniDb.ESupportedProviders)
        filterConnectionTypes.Add(SpojeniDb.ESupportedProviders.MSSQL_OLEDB)
        filterConnectionTypes.Add(SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB)

        Dim odbcSettings As List(Of Starter.OdbcSettingsReader)

        If vbForce = True Then
            odbcSettings = odbcSettingsList.DejSeznamOdbcSettings(filterConnectionTypes)
        Else
            Dim dsn As List(Of String) = SpojeniDb.GetOdbcConnectList()
            odbcSettings = odbcSettingsList.DejSeznamOdbcSettingsFromList(dsn, filterConnectionTypes)
        End If

        Dim newReadersList As New List(Of Starter.OdbcSettingsReader)
        For Each odbcSett As Starter.OdbcSettingsReader In odbcSettings
            If currentProfiles.Find(Function(recItem As LogonProfile) recItem.Nazev = odbcSett.SourceName) Is Nothing Then
                newReadersList.Add(odbcSett)
            End If
        Next

        ' The shared login and password act as fallbacks for sources that have no UID or PWD of
        ' their own under SpojeniDb.SUBKEY & "\" & source name. A non-empty per-source password is
        ' decrypted like the central one.
        Dim centralLogin As Object = Registr.CtiSpolReg(SpojeniDb.DB_LOGIN, "", SpojeniDb.SUBKEY)
        Dim centralPwd As Object = Registr.CtiSpolReg(SpojeniDb.DB_PWD, "", SpojeniDb.SUBKEY)
        centralPwd = SpojeniDb.DecryptPwd(centralPwd)

        For Each odbc As Starter.OdbcSettingsReader In newReadersList
            Dim vLogin As String = centralLogin
            Dim vPwd As String = centralPwd

            Dim odbcLogin As Object = Registr.CtiSpolReg("UID", "", SpojeniDb.SUBKEY & "\" & odbc.SourceName)
            Dim odbcPwd As Object = Registr.CtiSpolReg("PWD", "", SpojeniDb.SUBKEY & "\" & odbc.SourceName)

            If odbcLogin <> "" Then vLogin = odbcLogin
            If odbcPwd <> "" Then
                vPwd = odbcPwd
                vPwd = SpojeniDb.DecryptPwd(vPwd)
            End If

            Dim vData As String
            ' Oracle profiles keep the ODBC UserID in Databaze and use it as the login when the
            ' source has no UID, even over the central login; other providers store the database
            ' name. New profiles are never integrated and always flagged FromOdbc, so the filtered
            ' listing picks them up.
            If odbc.Provider = SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB Then
                vData = odbc.UserID
                If odbcLogin = "" Then vLogin = odbc.UserID
            Else
                vData = odbc.DatabaseName
            End If
            Dim newProfile As New LogonProfile(odbc.SourceName, odbc.Provider, odbc.Server, vData, vLogin, vPwd, False, True)
            newProfile.Ulozit()
        Next

        Return newReadersList.Count

    End Function
    ''' <summary>
    ''' Reads LogonProfilesAutoFill and writes "1" when it is absent, so auto-fill defaults to on.
    ''' After trimming and lower-casing, "-1" and the yes-like words mean True; otherwise any value
    ''' starting with 1-9 does, so "12" is True while "0", "no", "-2" and empty are False.
    ''' </summary>
    Private Shared Function getIfLogonProfilesAutoFill() As Boolean
        Dim registryValue As String = Registr.CtiSpolReg("LogonProfilesAutoFill", "-", SpojeniDb.SUBKEY)
        If registryValue = "-" Then
            'tzn_ hodnota nebyla nalezena. Nastavíme defaultní a do reg. toho
            Registr.PisSpolReg("LogonProfilesAutoFill", "1", RegistryValueKind.String, SpojeniDb.SUBKEY)
            registryValue = "1"
        End If
        Dim autoFill As Boolean = False
        registryValue = LCase(Trim(registryValue))
        Select Case registryValue
            Case "-1", "a", "ano", "y", "yes", "t", "true"
                autoFill = True
            Case Else
                If registryValue = "" Then registryValue = "0"
                Select Case Left(registryValue, 1)
                    Case "1", "2", "3", "4", "5", "6", "7", "8", "9"
                        autoFill = True
                End Select
        End Select
        Return autoFill
    End Function
End Class

Namespace Starter

    Class OdbcSettingsList

        ''' <summary>
        ''' Takes DSN names from the current-user ODBC.INI key first, then appends machine DSN names
        ''' not already present, so a name defined in both hives appears once, at its user position.
        ''' For example, user {A, B} plus machine {B, C} gives A, B, C. A hive whose key is missing
        ''' adds nothing, and the merged list is then filtered by DejSeznamOdbcSettingsFromList.
        ''' </summary>
        Public Function DejSeznamOdbcSettings(ByVal supportedProviders As List(Of SpojeniDb.ESupportedProviders)) As List(Of OdbcSettingsReader)

            Dim OdbcSources As List(Of String)

            Dim userRegKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(ApplicationParams.Instance().RegistryCurrentUserOdbcSubkey)
            If userRegKey IsNot Nothing Then
                Dim odbcSources_UserEnum As String() = userRegKey.GetSubKeyNames()
                OdbcSources = New List(Of String)(odbcSources_UserEnum)
                userRegKey.Close()
            Else
                OdbcSources = New List(Of String)
            End If

            Dim localMachineRegKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey(ApplicationParams.Instance().RegistryLocalMachineOdbcSubkey)
            If localMachineRegKey IsNot Nothing Then
                Dim odbcSources_CompEnum As String() = localMachineRegKey.GetSubKeyNames()
                For Each odbcSourceName As String In odbcSources_CompEnum
                    ' List.Contains uses default string equality, which is case-sensitive, so
                    ' "dsn" and "DSN" would both be kept.
                    If Not OdbcSources.Contains(odbcSourceName) Then
                        OdbcSources.Add(odbcSourceName)
                    End If
                Next
                localMachineRegKey.Close()
            End If

            Return DejSeznamOdbcSettingsFromList(OdbcSources, supportedProviders)

        End Function

        ''' <summary>
        ''' Reads each name into a fresh OdbcSettingsReader and keeps it only if its derived
        ''' Provider is in supportedProviders and it has the fields that provider needs. A blank
        ''' name makes ReadSettings throw ArgumentNullException, which propagates out of this
        ''' method.
        ''' </summary>
        Public Function DejSeznamOdbcSettingsFromList(ByVal OdbcSources As List(Of String), _
                                                      ByVal supportedProviders As List(Of SpojeniDb.ESupportedProviders)) As List(Of OdbcSettingsReader)
            Dim odbcSettingsList As New List(Of OdbcSettingsReader)
            For Each odbcSourceName As String In OdbcSources
                Dim reader As New OdbcSettingsReader()
                reader.ReadSettings(odbcSourceName)
                If supportedProviders.Contains(reader.Provider) Then
                    ' Provider is derived from the driver text, so any driver not recognised as
                    ' SQL Server, including an empty one, lands in the Oracle case. SQL Server
                    ' entries need Server and Database, while Oracle entries need Server and
                    ' UserID.
                    Select Case reader.Provider
                        Case SpojeniDb.ESupportedProviders.MSSQL_OLEDB
                            If reader.Server <> String.Empty AndAlso reader.DatabaseName <> String.Empty Then
                                odbcSettingsList.Add(reader)
                            End If
                        Case SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB
                            If reader.Server <> String.Empty AndAlso reader.UserID <> String.Empty Then
                                odbcSettingsList.Add(reader)
                            End If
                    End Select
                End If
            Next
            Return odbcSettingsList
        End Function

    End Class
End Namespace

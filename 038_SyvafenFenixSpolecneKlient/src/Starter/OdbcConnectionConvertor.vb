Namespace Starter

    ''' <summary>
    ''' Starší varianta provozu FENIXu využívala ODBC prostředí. Implementační třída zajišťuje konverzi
    ''' mezi tehdejším a tudíž i stále používaným verzóny nastavení ODBC zdroje a aktuálními novějšími a
    ''' dalšími parametry.
    ''' </summary>
    Public Class OdbcConnectionConvertor

        ''' <summary>
        ''' Získání informací o připojení do databáze na základě používané verže ODBC.
        ''' </summary>
        ''' <param name="quietConnectionArguments">Připojovací argumenty</param>
        ''' <returns>Objekt se základními údaji o připojení</returns>
        Public Function ConverArguments(ByVal quietConnectionArguments As String) As SpojeniDb.ConnectionInfo
            Dim openDataSource As New QuietConnectionArguments

            openDataSource.Parse(quietConnectionArguments)
            Dim odbcSettings As New OdbcSettingsReader()
            odbcSettings.ReadSettings(openDataSource.OdbcDataSource)
            odbcSettings.Validate()

            Return New SpojeniDb.ConnectionInfo() With {.DSN = openDataSource.OdbcDataSource, _
                                                        .DbLogin = openDataSource.DatabaseLogin, _
                                                        .DbLoginPWD = openDataSource.DatabaseLoginPassword, _
                                                        .FxUzivatel = openDataSource.UserName, _
                                                        .FxUzivPWD = openDataSource.UserPassword, _
                                                        .Database = odbcSettings.DatabaseName, _
                                                        .Server = odbcSettings.Server, _
                                                        .Provider = odbcSettings.Provider _
                                                        }
        End Function

    End Class
End Namespace

Friend Class Registr

    ''' <summary>Klíč uživatelského profilu v registru </summary>
    Private Const conUserNode As String = "HKEY_CURRENT_USER\Software\VELTETRA\Fenix\Ezop\"
    ''' <summary>Klíč systémového profilu v registru</summary>
    Private Const conMachineNode As String = "HKEY_LOCAL_MACHINE\SOFTWARE\VELTETRA\Fenix\Ezop\"


    ''' <summary>
    ''' Čtení hodnoty z registru
    ''' </summary>
    ''' <param name="ValueName">Název hodnoty ke čtení</param>
    ''' <returns>Přečtená hodnota, případně DefValue</returns>
    Friend Shared Function CtiReg(ByVal ValueName As String, Optional ByVal DefValue As String = "") As String

        Dim vrat As String = DefValue   'defaultni hodnota

        ' GetValue returns DefValue when the value name is missing, but Nothing when the key
        ' itself is missing.
        vrat = My.Computer.Registry.GetValue(conUserNode, ValueName, DefValue)
        ' A missing key therefore falls back to the caller's DefValue.
        If vrat Is Nothing Then
            vrat = DefValue
        End If

        Return vrat

    End Function

    ''' <summary>
    ''' zapis hodnoty do uzivatelskeho profilu v registru
    ''' </summary>
    ''' <param name="ValueName">Název Hodnoty k zápisu do registru</param>
    ''' <param name="Value"> Hodnota k zápisu do registru</param>
    Friend Shared Sub PisReg(ByVal ValueName As String, ByVal Value As String)
        ' SetValue creates the key under HKEY_CURRENT_USER when needed and stores the string as
        ' REG_SZ.
        My.Computer.Registry.SetValue(conUserNode, ValueName, Value)
    End Sub

End Class

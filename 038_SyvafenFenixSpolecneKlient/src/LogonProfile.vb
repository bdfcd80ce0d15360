' Holds one named set of database logon settings (provider, server, database, login, password,
' integrated-auth and ODBC-origin flags) and moves it to and from the registry area under
' "LogonProfiles\<name>". The one-argument constructor loads a profile and Ulozit writes it back.
' The password is decrypted on load and encrypted on save, so the Pwd property holds the decrypted
' form. OtestovatSpojeni builds an OLE DB connection string from the current values and tries to
' open it.
Imports Microsoft.Win32
Imports Syvafen.Fenix.SpolecneKlient.SpojeniDb

Public Class LogonProfile
    ''' <summary>
    ''' Relative registry path prefix: each profile lives in its own subkey named after Nazev, and
    ''' LogonProfileList uses the same prefix when reading profiles.
    ''' </summary>
    Friend Const LP As String = "LogonProfiles\"
    Private _Nazev As String
    Private _Provider As SpojeniDb.ESupportedProviders
    Private _Server As String
    Private _Databaze As String
    Private _Login As String
    Private _Pwd As String
    Private _Integrated As Boolean
    Private _FromOdbc As Boolean

    ''' <summary>
    ''' Empty profile for callers that fill the properties one by one, as LogonProfileList does
    ''' while enumerating the registry.
    ''' </summary>
    Sub New()
    End Sub

    ''' <summary>
    ''' Loads the profile from subkey LP &amp; Nazev, where missing text values become empty strings
    ''' and missing flags become "False". Provider goes through Val, so a missing or non-numeric
    ''' value yields 0, while CBool throws on text that is neither a Boolean nor a number.
    ''' </summary>
    Sub New(ByVal Nazev As String)
        Me.Nazev = Nazev

        Me.Server = Registr.CtiSpolReg("Server", "", LP & Me.Nazev)
        Me.Databaze = Registr.CtiSpolReg("Databaze", "", LP & Me.Nazev)
        Me.Login = Registr.CtiSpolReg("Login", "", LP & Me.Nazev)
        Me.Pwd = SpojeniDb.DecryptPwd(Registr.CtiSpolReg("Pwd", "", LP & Me.Nazev))
        Provider = Val(Registr.CtiSpolReg("Provider", "", LP & Me.Nazev))
        Integrated = CBool(Registr.CtiSpolReg("Integrated", "False", LP & Me.Nazev))
        FromOdbc = CBool(Registr.CtiSpolReg("Z ODBC", "False", LP & Me.Nazev))
    End Sub

    ''' <summary>
    ''' Sets every field directly without touching the registry; the password is taken unencrypted,
    ''' and nothing is stored until Ulozit is called.
    ''' </summary>
    Public Sub New(ByVal Nazev As String, ByVal Provider As SpojeniDb.ESupportedProviders, ByVal Server As String, ByVal Databaze As String, ByVal Login As String, ByVal Pwd As String, ByVal Integrated As Boolean, ByVal FromOdbc As Boolean)
        Me._Nazev = Nazev
        Me._Provider = Provider
        Me._Server = Server
        Me._Databaze = Databaze
        Me._Login = Login
        Me._Pwd = Pwd

        Me._Integrated = Integrated
        Me._FromOdbc = FromOdbc
    End Sub

    Public Property Nazev() As String
        Get
            Return _Nazev
        End Get
        Set(ByVal Value As String)
            _Nazev = Value
        End Set
    End Property

    Public Property Provider() As SpojeniDb.ESupportedProviders
        Get
            Provider = _Provider
        End Get
        Set(ByVal Value As SpojeniDb.ESupportedProviders)
            _Provider = Value
        End Set
    End Property

    Public Property Server() As String
        Get
            Server = _Server
        End Get
        Set(ByVal Value As String)
            _Server = Value
        End Set
    End Property

    Public Property Databaze() As String
        Get
            Databaze = _Databaze
        End Get
        Set(ByVal Value As String)
            _Databaze = Value
        End Set
    End Property

    Public Property Login() As String
        Get
            Login = _Login
        End Get
        Set(ByVal Value As String)
            _Login = Value
        End Set
    End Property

    Public Property Pwd() As String
        Get
            Pwd = _Pwd
        End Get
        Set(ByVal Value As String)
            _Pwd = Value
        End Set
    End Property

    Public Property Integrated() As Boolean
        Get
            Integrated = _Integrated
        End Get
        Set(ByVal Value As Boolean)
            _Integrated = Value
        End Set
    End Property

    Public Property FromOdbc() As Boolean
        Get
            FromOdbc = _FromOdbc
        End Get
        Set(ByVal Value As Boolean)
            _FromOdbc = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns Nazev so the profile appears by name wherever it is shown as text.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.Nazev
    End Function

    ''' <summary>
    ''' Writes each value as a registry string under LP &amp; Nazev. Provider is stored as its
    ''' integer, so a member with value 2 becomes "2", which Val reads back, and the Booleans become
    ''' "True"/"False" for CBool. The subkey path comes from the current Nazev, so after Nazev
    ''' changes the values go to the new name's subkey.
    ''' </summary>
    Friend Sub Ulozit()
        Registr.PisSpolReg("Server", Me.Server, RegistryValueKind.String, LP & Me.Nazev)
        Registr.PisSpolReg("Databaze", Me.Databaze, RegistryValueKind.String, LP & Me.Nazev)
        Registr.PisSpolReg("Login", Me.Login, RegistryValueKind.String, LP & Me.Nazev)
        Registr.PisSpolReg("Pwd", SpojeniDb.EncryptPwd(Me.Pwd), RegistryValueKind.String, LP & Me.Nazev)
        Registr.PisSpolReg("Provider", CStr(CInt(Me.Provider)), RegistryValueKind.String, LP & Me.Nazev)
        Registr.PisSpolReg("Integrated", CStr(Me.Integrated), RegistryValueKind.String, LP & Me.Nazev)
        Registr.PisSpolReg("Z ODBC", CStr(Me._FromOdbc), RegistryValueKind.String, LP & Me.Nazev)
    End Sub

    ''' <summary>
    ''' Returns True only when a connection built from the current values opens and closes without
    ''' an exception. Connection failures are caught and, if ZobrazitZpravu is set, shown in a
    ''' message box. The throw for an unsupported provider sits outside the Try, so it always
    ''' reaches the caller.
    ''' </summary>
    Friend Function OtestovatSpojeni(ByVal ZobrazitZpravu As Boolean) As Boolean
        Dim pass As Boolean = False
        Dim cnnStr As String = ""

        ' Only MSSQL_OLEDB and Oracle_Ora_OLEDB are handled; Oracle_MS_OLEDB, Unknown and any
        ' other value fall to Case Else. Integrated switches SQL Server to SSPI and Oracle to OS
        ' authentication, and both then ignore Login and Pwd. For Oracle, Databaze is not used and
        ' Server alone names the data source.
        Select Case Me.Provider
            Case SpojeniDb.ESupportedProviders.MSSQL_OLEDB
                If Me.Integrated Then
                    cnnStr = "Provider=SQLOLEDB.1;Integrated Security=SSPI;Persist Security Info=False;Data Source=" & Server & ";Initial Catalog=" & Databaze
                Else
                    cnnStr = "Provider=SQLOLEDB.1;Persist Security Info=True;Data Source=" & Server & ";Initial Catalog=" & Databaze & ";User ID=" & Login & ";Password=" & Pwd
                End If
            Case SpojeniDb.ESupportedProviders.Oracle_Ora_OLEDB
                If Me.Integrated Then
                    cnnStr = "Provider=OraOLEDB.Oracle;Data Source=" & Server & ";OSAuthent=1"
                Else
                    cnnStr = "Provider=OraOLEDB.Oracle;Data Source=" & Server & ";User ID=" & Login & ";Password=" & Pwd
                End If
            Case Else
                Throw New Exception("Neočekávaný typ OLE DB Providera: " & Me.Provider.ToString)
        End Select

        Try
            Using oCn As System.Data.OleDb.OleDbConnection = New System.Data.OleDb.OleDbConnection(cnnStr)
                If Not oCn Is Nothing Then
                    ' Open is the actual test; the connection is closed right away and disposed by
                    ' Using.
                    oCn.Open()
                    oCn.Close()
                    pass = True
                End If
            End Using
        Catch ex As Exception
            If ZobrazitZpravu Then
                MsgBox("Spojení nebylo navázáno" & vbNewLine & ex.Message, MsgBoxStyle.Exclamation, "Pozor")
            End If
        End Try

        Return pass
    End Function
End Class

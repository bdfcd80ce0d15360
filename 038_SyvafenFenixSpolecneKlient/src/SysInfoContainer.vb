Imports System.Data.OleDb

''' <summary>
''' Gathers details of the running application into read-only strings. Each one is filled once in
''' the constructor through getInfoValue, so they describe the moment the object was created.
''' </summary>
Public Class AppInfo

#Region " Area proměných "

    ''' <summary>
    ''' Any of these fields keeps the placeholder "(nezjištěno)" when reading its value throws.
    ''' </summary>
    Public ReadOnly Jmeno As String
    Public ReadOnly Firma As String
    Public ReadOnly Copyright As String
    ''' <summary>
    ''' Popis programu
    ''' </summary>
    Public ReadOnly Popis As String
    Public ReadOnly Slozka As String
    Public ReadOnly Produkt As String
    Public ReadOnly Titul As String
    Public ReadOnly Verze As String
    Public ReadOnly PridelenaPamet As String
#End Region

#Region " Area konstruktorů "

    ''' <summary>
    ''' Each field passes its own name as the key, and a key with no matching Case would silently
    ''' leave the placeholder.
    ''' </summary>
    Sub New()
        Jmeno = getInfoValue("Jmeno")
        Firma = getInfoValue("Firma")
        Copyright = getInfoValue("Copyright")
        Popis = getInfoValue("Popis")
        Slozka = getInfoValue("Slozka")
        Produkt = getInfoValue("Produkt")
        Titul = getInfoValue("Titul")
        Verze = getInfoValue("Verze")
        PridelenaPamet = getInfoValue("PridelenaPamet")
    End Sub

#End Region

#Region " Area soukromých metod "

    ''' <summary>
    ''' Maps a key to one My.Application.Info property and swallows any exception, so callers always
    ''' get a string: either the value or "(nezjištěno)".
    ''' </summary>
    Private Function getInfoValue(ByVal valName As String) As String
        Dim retVal As String = "(nezjištěno)"
        Try
            Select Case valName
                Case "Jmeno" : retVal = My.Application.Info.AssemblyName
                Case "Firma" : retVal = My.Application.Info.CompanyName
                Case "Copyright" : retVal = My.Application.Info.Copyright
                Case "Popis" : retVal = My.Application.Info.Description
                Case "Slozka" : retVal = My.Application.Info.DirectoryPath
                Case "Produkt" : retVal = My.Application.Info.ProductName
                Case "Titul" : retVal = My.Application.Info.Title
                ' Joins the major version, the minor padded to two digits and the revision padded
                ' to three, so version 2.5.x.17 gives "2.05.017" with the build number left out.
                Case "Verze" : retVal = My.Application.Info.Version.Major.ToString & "." & Format(My.Application.Info.Version.Minor, "00") & "." & Format(My.Application.Info.Version.Revision, "000")
                ' The working set in bytes is divided by 1024 twice to give megabytes, shown with
                ' one decimal, so 52428800 bytes gives the number 50.0 before the " MB" suffix.
                Case "PridelenaPamet" : retVal = Format((My.Application.Info.WorkingSet / 1024 / 1024), "# ### ##0.0") & " MB"
            End Select
        Catch ex As Exception
        End Try

        Return retVal
    End Function

#End Region

End Class

''' <summary>
''' Describes the connected database, taking its type and connection details from ConnectionKeeper
''' and its version text and size from queries. All values are read once, at construction.
''' </summary>
Public Class DbInfo

#Region " Area proměných "

    Public ReadOnly TypDb As String
    Public ReadOnly Server As String
    Public ReadOnly Database As String
    Public ReadOnly Upresneni As String
    Public ReadOnly VelikostDb As String

#End Region

#Region " Area konstruktorů "

    Sub New()
        TypDb = getInfoValue("TypDb")
        Server = getInfoValue("Server")
        Database = getInfoValue("Database")
        Upresneni = getInfoValue("Upresneni")
        VelikostDb = getInfoValue("VelikostDb")
    End Sub

#End Region

#Region " Area soukromých metod "

    ''' <summary>
    ''' Follows the same contract as in AppInfo: any failure, including a failing query, is
    ''' swallowed and leaves "(nezjištěno)".
    ''' </summary>
    Private Function getInfoValue(ByVal valName As String) As String
        Dim retVal As String = "(nezjištěno)"
        Dim sqlText As String = String.Empty

        Try
            Select Case valName

                Case "TypDb" : retVal = IIf(ConnectionKeeper.JeOracle, "Oracle", "MS SQL Server").ToString
                ' Server and database names come from the Data source and Initial catalog entries
                ' of the shared connection string, not from a live connection.
                Case "Server" : retVal = SpojeniDb.GetParsedValue(ConnectionKeeper.ConnString, "Data source")
                Case "Database" : retVal = SpojeniDb.GetParsedValue(ConnectionKeeper.ConnString, "Initial catalog")

                Case "Upresneni"
                    If ConnectionKeeper.JeOracle Then
                        sqlText = "SELECT banner FROM v$version"
                        ' Any "; " separators in the text returned for the v$version query become
                        ' line breaks.
                        retVal = Replace(DbVal.dejVysledekDotazuNonScalar(sqlText, 999999999, 0), "; ", vbNewLine)
                    Else
                        ' SQL Server reports its version text as a single scalar through
                        ' @@VERSION.
                        retVal = CStr(DbVal.dejVysledekDotazu("SELECT @@VERSION"))
                    End If

                ' Size is looked up only for SQL Server, so for Oracle the field stays
                ' "(nezjištěno)".
                Case "VelikostDb" : If Not ConnectionKeeper.JeOracle Then retVal = SpojeniDb.DejVelikostDatabaze()

            End Select
        Catch ex As Exception

        End Try
        Return retVal
    End Function

#End Region

End Class

''' <summary>
''' Collects machine, operating system, culture, memory, screen and user details from My.Computer
''' and Environment into read-only strings set once at construction, so the memory figures are a
''' snapshot.
''' </summary>
Public Class EnvironmentInfo

#Region " Area proměných "

    Public ReadOnly Pocitac As String
    Public ReadOnly Kultura As String
    Public ReadOnly OsNazev As String
    Public ReadOnly OsVerze As String
    Public ReadOnly FormatData As String
    Public ReadOnly FormatCasu As String
    Public ReadOnly CelkovaFyzickaPamet As String
    Public ReadOnly DostupnaFyzickaPamet As String
    Public ReadOnly SlozkaDokumenty As String
    Public ReadOnly Rozliseni As String
    Public ReadOnly JmenoUzivatele As String
    Public ReadOnly JmenoDomeny As String
    Public ReadOnly NetFwk As String

#End Region

#Region " Area konstruktorů "

    Sub New()
        Pocitac = getInfoValue("Pocitac")
        Kultura = getInfoValue("Kultura")
        OsNazev = getInfoValue("OsNazev")
        OsVerze = getInfoValue("OsVerze")
        FormatData = getInfoValue("FormatData")
        FormatCasu = getInfoValue("FormatCasu")
        CelkovaFyzickaPamet = getInfoValue("CelkovaFyzickaPamet")
        DostupnaFyzickaPamet = getInfoValue("DostupnaFyzickaPamet")
        SlozkaDokumenty = getInfoValue("SlozkaDokumenty")
        Rozliseni = getInfoValue("Rozliseni")
        JmenoUzivatele = getInfoValue("JmenoUzivatele")
        JmenoDomeny = getInfoValue("JmenoDomeny")
        NetFwk = getInfoValue("NetFwk")
    End Sub

#End Region

#Region " Area soukromých metod "

    ''' <summary>
    ''' Each key reads one property, and an exception leaves "(nezjištěno)" for that key only,
    ''' because every field makes its own call.
    ''' </summary>
    Private Function getInfoValue(ByVal valName As String) As String
        Dim retVal As String = "(nezjištěno)"
        Try
            Select Case valName
                Case "Pocitac" : retVal = My.Computer.Name
                Case "Kultura" : retVal = My.Computer.Info.InstalledUICulture.DisplayName
                ' Appends the bitness in parentheses with a space inside the bracket, e.g. "...(
                ' 64bit)" on a 64-bit system.
                Case "OsNazev" : retVal = My.Computer.Info.OSFullName & "(" & IIf(Environment.Is64BitOperatingSystem, " 64bit)", " 32bit)").ToString()
                Case "OsVerze" : retVal = My.Computer.Info.OSVersion
                ' Date and time patterns come from the installed UI culture, not from the culture
                ' of the current thread.
                Case "FormatData" : retVal = My.Computer.Info.InstalledUICulture.DateTimeFormat.ShortDatePattern
                Case "FormatCasu" : retVal = My.Computer.Info.InstalledUICulture.DateTimeFormat.ShortTimePattern
                ' Uses the same megabyte conversion as the application working set: bytes divided
                ' by 1024 twice, with one decimal.
                Case "CelkovaFyzickaPamet" : retVal = Format((My.Computer.Info.TotalPhysicalMemory / 1024 / 1024), "# ### ##0.0") & " MB"
                Case "DostupnaFyzickaPamet" : retVal = Format((My.Computer.Info.AvailablePhysicalMemory / 1024 / 1024), "# ### ##0.0") & " MB"
                Case "SlozkaDokumenty" : retVal = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                ' Uses the bounds of the primary screen only, e.g. "1920 x 1080".
                Case "Rozliseni" : retVal = My.Computer.Screen.Bounds.Width.ToString & " x " & My.Computer.Screen.Bounds.Height.ToString
                Case "JmenoUzivatele" : retVal = Environment.UserName
                Case "JmenoDomeny" : retVal = Environment.UserDomainName
                ' Reports the common language runtime version, not a framework release name.
                Case "NetFwk" : retVal = Environment.Version.ToString
            End Select


        Catch ex As Exception

        End Try
        Return retVal
    End Function

#End Region

End Class

''' <summary>
''' Bundles the three info objects. The constructor builds application, database and environment
''' info in that order, so creating one also runs the database queries.
''' </summary>
Public Class SysInfoContainer

#Region " Area proměných "

    Public ReadOnly AppInfo As AppInfo
    Public ReadOnly DbInfo As DbInfo
    Public ReadOnly EnvironmentInfo As EnvironmentInfo

#End Region

#Region " Area konstruktorů "

    Sub New()
        AppInfo = New AppInfo
        DbInfo = New DbInfo
        EnvironmentInfo = New EnvironmentInfo
    End Sub

#End Region

End Class

' Host example for RobTool: creates VSfunc by its ProgId, as the Fenix host does, and runs the
' electoral roll comparison on the arguments.
Module RobToolHost

    Function Main(args As String()) As Integer
        If args.Length < 8 Then
            Console.WriteLine("RobToolHost connectString M|O kodObce nazevObce fileCsv fileLog datVoleb(dd.MM.yyyy) S|D [uzivatel]")
            Return 2
        End If
        Console.OutputEncoding = New Text.UTF8Encoding(False)
        ' The host runs with Czech regional settings.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("cs-CZ")
        Dim vs As Object = CreateObject("Syvafen.Fenix.RobTool.VSfunc")
        vs.connectString = args(0)
        vs.TypDb = args(1)
        vs.kodObce = CInt(args(2))
        vs.nazevObce = args(3)
        vs.fileCsv = args(4)
        vs.fileLog = args(5)
        vs.DatVoleb = Date.ParseExact(args(6), "dd.MM.yyyy", Globalization.CultureInfo.InvariantCulture)
        vs.TypSeznamu = args(7)
        vs.Uzivatel = If(args.Length > 8, args(8), Environment.UserName)
        Console.WriteLine("RobTool " & vs.GetVersionDll)
        Dim succesLog As String = ""
        Dim ok As Boolean = vs.NactiVS_csv(succesLog)
        Console.WriteLine(succesLog)
        Return If(ok, 0, 1)
    End Function

End Module

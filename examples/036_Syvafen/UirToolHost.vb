' Host example for UirTool: creates VOfunc or XMLtool by its ProgId, as the Fenix host does, runs
' the job on the arguments and, after an address update, reads the parsed objects back.
Module UirToolHost

    Function Main(args As String()) As Integer
        Console.OutputEncoding = New Text.UTF8Encoding(False)
        ' The host runs with Czech regional settings.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("cs-CZ")
        Dim succesLog As String = ""
        Dim ok As Boolean
        If args.Length >= 7 AndAlso args(0) = "vo" Then
            Dim vo As Object = CreateObject("Syvafen.Fenix.UirTool.VOfunc")
            vo.connectString = args(1)
            vo.TypDb = args(2)
            vo.kodObce = CInt(args(3))
            vo.nazevObce = args(4)
            vo.fileCsv = args(5)
            vo.fileLog = args(6)
            vo.Uzivatel = If(args.Length > 7, args(7), Environment.UserName)
            ok = vo.NactiVO_csv(succesLog)
            Console.WriteLine(succesLog)
        ElseIf args.Length >= 9 AndAlso args(0) = "xml" Then
            Dim xml As Object = CreateObject("Syvafen.Fenix.UirTool.XMLtool")
            xml.connectString = args(1)
            xml.TypDb = args(2)
            xml.kodObce = CInt(args(3))
            xml.nazevObce = args(4)
            xml.fileXml = args(5)
            xml.fileXmlVo = args(6)
            xml.fileLog = args(7)
            xml.TypAkce = args(8)
            xml.Uzivatel = Environment.UserName
            xml.hodnotaNeurc = If(args.Length > 9, args(9), "0")
            xml.uradNazev = If(args.Length > 10, args(10), "")
            xml.uradAdresa = If(args.Length > 11, args(11), "")
            xml.uradSoubor = If(args.Length > 12, args(12), "")
            xml.uradJeORP = If(args.Length > 13, args(13), "0")
            xml.uradKodKraje = If(args.Length > 14, args(14), "")
            xml.cisloSoVo = If(args.Length > 15, args(15), "")
            xml.zapisOverZR = args.Length > 16 AndAlso args(16) = "1"
            ok = xml.NactiXmlVFR(succesLog)
            Console.WriteLine(succesLog)
            If ok AndAlso args(8) <> "NU" Then
                Console.WriteLine("DatumXml: " & xml.DatumXml & ", objektů: " & xml.DtPocetObj)
                For i As Integer = 0 To xml.DtPocetObj - 1
                    Console.WriteLine(String.Join("|", xml.objKod(i), xml.objOkres(i), xml.objObec(i), xml.objMc(i), xml.objCo(i),
                        xml.objUlice(i), xml.objCd(i), xml.objCdZnak(i), xml.objCor(i), xml.objCorP(i), xml.objKuKod(i), xml.objKu(i),
                        xml.objPsc(i), xml.objPlatiOd(i), xml.objVoKod(i), xml.objVo(i), xml.objParcela(i)))
                Next
            End If
        Else
            Console.WriteLine("UirToolHost vo connectString M|O kodObce nazevObce fileCsv fileLog [uzivatel]")
            Console.WriteLine("UirToolHost xml connectString M|O kodObce nazevObce fileXml fileXmlVo fileLog NU|AK [hodnotaNeurc uradNazev uradAdresa uradSoubor uradJeORP uradKodKraje cisloSoVo zapisOverZR(1)]")
            Return 2
        End If
        Return If(ok, 0, 1)
    End Function

End Module

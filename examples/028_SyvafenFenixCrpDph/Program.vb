' Host example for 028: does the host's part, creating the classes by ProgId.
'   CrpDphHost.exe <dic>   checks the VAT payer and lists its published bank accounts
' The register's endpoint is the setting CRPDPH_wsCrpDph_rozhraniCRPDPH in CrpDphHost.exe.config.
Module Program

    Function Main(args As String()) As Integer
        Dim connector As Object = CreateObject("Syvafen.Fenix.CrpDph.CRPDPHConnector")
        Dim info As Object = CreateObject("Syvafen.Fenix.CrpDph.PlatceDphInfo")
        Dim stav As Object = connector.OverPlatceDph(args(0), info)
        Console.WriteLine("StavOvereniKod=" & stav.StavOvereniKod & " StavOvereniText=" & stav.StavOvereniText &
                          " DatumOdpovedi=" & Format(stav.DatumOdpovedi, "yyyy-MM-dd"))
        If stav.StavOvereniKod <> 0 Then Return 1
        Console.WriteLine("Dic=" & info.Dic & " NespolehlivyPlatce=" & info.NespolehlivyPlatceText &
                          " CisloFinanacnihoUradu=" & info.CisloFinanacnihoUradu &
                          If(info.DatumZverejneniNespolehlivostiSpecifikovano, " DatumZverejneniNespolehlivosti=" & Format(info.DatumZverejneniNespolehlivosti, "yyyy-MM-dd"), ""))
        For i As Integer = 0 To info.PocetZverejnenychUctu - 1
            Dim ucet As Object = info.ZverejneneUcty(i)
            Console.WriteLine("  ucet " & ucet.CisloUctu & "/" & ucet.KodBanky & " " & ucet.TypUctu.ToString() & " od " & Format(ucet.DatumZverejneni, "yyyy-MM-dd"))
        Next
        Return 0
    End Function
End Module

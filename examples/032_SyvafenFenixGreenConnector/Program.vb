Option Strict Off

''' <summary>
''' Does the part of the Fenix host program that uses the ERP connector: creates Connector by ProgId, initialises it
''' with the host's Fenix connect string (the connector then reads its HeG_* settings from the Fenix database through
''' OLE DB), and runs one job on the arguments. As OLE DB is not to be had here, the ERP settings that the Fenix
''' database would give are taken from GREEN_APPSERVER (e.g. file:///tmp/heg.xml for the local ServiceGate stand-in),
''' GREEN_LOGIN, GREEN_PASSWORD and GREEN_PROFILE.
''' </summary>
Module Program

    Function Main(ByVal args As String()) As Integer
        If args.Length < 2 Then
            Console.WriteLine("GreenHost <fenix-connect> banka <kod> | smlouva <klic-objednavky> | mj <id> |" & vbLf &
                              "  zaloha <vyuctovani> <castka> <datum> <ucet> <mena> | smazat-uhradu <id> |" & vbLf &
                              "  pokladni-doklad <poradac> <rc-dluznika> <var-sym> <nazev=cena>... | predpisy-vyp")
            Return 2
        End If
        Dim lConnector As Object = CreateObject("Syvafen.Fenix.GreenConnector.Connector")
        Try
            Console.WriteLine("Initialize: " & lConnector.Initialize(args(0), "GreenHost", Environment.UserName))
        Catch ex As Exception
            Console.WriteLine("Initialize: " & ex.GetType().Name & ": " & ex.Message)
        End Try
        With lConnector.HegConnection
            .AppServer = Environment.GetEnvironmentVariable("GREEN_APPSERVER")
            .Login = Environment.GetEnvironmentVariable("GREEN_LOGIN")
            .Password = Environment.GetEnvironmentVariable("GREEN_PASSWORD")
            .DbProfil = Environment.GetEnvironmentVariable("GREEN_PROFILE")
        End With
        Dim lChyba As String = ""
        Console.WriteLine("Pripojeni k Green: " & lConnector.HegConnection.VerifyHeGConnect(lChyba) & " " & lChyba)
        Try
            Spustit(lConnector, args)
            Return 0
        Catch ex As Exception
            Console.WriteLine("CHYBA: " & ex.GetType().Name & ": " & ex.Message)
            Return 1
        End Try
    End Function

    Private Sub Spustit(ByVal lConnector As Object, ByVal args As String())
        Dim lInv = Globalization.CultureInfo.InvariantCulture
        Dim lChyba As String = ""
        Select Case args(1)
            Case "banka"
                Console.WriteLine("banka " & args(2) & " = " & lConnector.DejHegIdBankyDleKodu(args(2)))
            Case "smlouva"
                Dim lCislo As Integer = 0
                Console.WriteLine("nalezena: " & lConnector.NajitSmlouvuVHeG(CInt(args(2)), lCislo) & ", cislo_subjektu " & lCislo)
            Case "mj"
                Console.WriteLine("merna jednotka " & args(2) & " = " & lConnector.DejHegMernouJednotkuDleId(CInt(args(2))))
            Case "zaloha"
                Console.WriteLine("zapsano: " & lConnector.PcZapisSkutecneVyplaceneZalohy(CInt(args(2)), Double.Parse(args(3), lInv), Date.Parse(args(4), lInv), CInt(args(5)), args(6), lChyba) & " " & lChyba)
            Case "smazat-uhradu"
                Console.WriteLine("smazano: " & lConnector.SmazatUhraduZHeG(CInt(args(2))))
            Case "pokladni-doklad"
                Dim lDoklad As Object = CreateObject("Syvafen.Fenix.GreenConnector.PokladniDokladFx")
                lDoklad.CisloPoradace = CInt(args(2))
                lDoklad.VariabilniSymbol = args(4)
                lDoklad.DatumPorizeni = Date.Today
                lDoklad.Organizace = CreateObject("Syvafen.Fenix.GreenConnector.DluznikFx")
                lDoklad.Organizace.Typ = 1
                lDoklad.Organizace.CisloDluznika = args(3)
                For Each lPolozka In args.Skip(5)
                    Dim lPol As Object = CreateObject("Syvafen.Fenix.GreenConnector.PokladniDokladPolFx")
                    lPol.Nazev = lPolozka.Split("="c)(0)
                    lPol.CenaZaklad = Double.Parse(lPolozka.Split("="c)(1), lInv)
                    lPol.VariabilniSymbol = args(4)
                    lPol.KodDPH = ""
                    lDoklad.AddPolozka(lPol)
                Next
                Dim lCisloSubjektu As Integer = 0, lCisloPD As String = ""
                Console.WriteLine("zalozen: " & lConnector.PokladniDokladZalozNovyDoGreenu(lDoklad, lCisloSubjektu, lCisloPD, lChyba) & ", cislo_subjektu " & lCisloSubjektu & " " & lChyba)
            Case "predpisy-vyp"
                Console.WriteLine("synchronizace: " & lConnector.SynchronizePredpisuVyp(Nothing))
            Case Else
                Console.WriteLine("neznama uloha " & args(1))
        End Select
    End Sub

End Module

' Host example for 035 (COM library Syvafen.KzrCom): does what the host program does. It creates the
' Connector by its ProgId, points it at the KZR (039) and IDM (009) services, signs in and runs one
' register query on the command line's input.
'   KzrComHost <urlKzr> <urlIdm> info
'   KzrComHost <urlKzr> <urlIdm> <jmeno> <heslo> <kodAis> ruian <obec> [ulice]
'   KzrComHost <urlKzr> <urlIdm> <jmeno> <heslo> <kodAis> rob <jmeno> <prijmeni> <datumNarozeni dd.MM.yyyy>
'   KzrComHost <urlKzr> <urlIdm> <jmeno> <heslo> <kodAis> ros <ico>
'   KzrComHost <urlKzr> <urlIdm> <jmeno> <heslo> <kodAis> aiseo <jmeno> <prijmeni> <datumNarozeni dd.MM.yyyy>
Module Program
    Sub Main(args As String())
        Dim kzr As Object = CreateObject("Syvafen.KzrCom.Connector")
        Console.WriteLine("Initialize: " & kzr.Initialize(args(0), args(1)).ToString())
        If args(2) = "info" Then
            Console.WriteLine(kzr.ServiceInfo())
            Return
        End If
        Dim pt As Object = kzr.AutentizacePodleJmenaHesla(args(2), args(3), CInt(args(4)))
        Console.WriteLine("Prihlaseni: " & pt.StavAutentizace.ToString())
        Dim status As Object = CreateObject("Syvafen.KzrCom.Status")
        Const agenda As String = "A1", cinnost As String = "CR1", ucel As String = "host", aplikace As String = "KzrComHost"
        Select Case args(5)
            Case "ruian"
                Dim filtr As Object = CreateObject("Syvafen.KzrCom.RuianAdresaFiltr")
                filtr.Obec = args(6)
                If args.Length > 7 Then filtr.Ulice = args(7)
                For Each a As Object In kzr.RuianVyhledejAdresniMisto(pt, agenda, cinnost, ucel, True, aplikace, filtr, status)
                    Console.WriteLine(a.AdresniMistoKod & " " & a.UliceNazev & " " & a.CisloDomovni & ", " & a.ObecNazev)
                Next
            Case "rob"
                Dim filtr As Object = CreateObject("Syvafen.KzrCom.RobOsobaFiltr")
                filtr.Jmeno = args(6)
                filtr.Prijmeni = args(7)
                filtr.DatumNarozeni = CDate(args(8))
                For Each o As Object In kzr.RobCtiPodleUdaju2(pt, agenda, cinnost, ucel, aplikace, True, Nothing, filtr, status)
                    Console.WriteLine(o.Aifo & " " & o.Jmeno & " " & o.Prijmeni)
                Next
            Case "ros"
                Dim o As Object = kzr.RosCtiICO(pt, agenda, cinnost, ucel, True, aplikace, CInt(args(6)), 0)
                status = o.Status
                Console.WriteLine(o.Ico & " pravni forma " & o.PravniFormaKod & ", statutarni organy: " & o.StatutarniOrganColObj.Length)
            Case "aiseo"
                Dim filtr As Object = CreateObject("Syvafen.KzrCom.AiseoOsobaFiltr")
                filtr.Jmeno = args(6)
                filtr.Prijmeni = args(7)
                filtr.DatumNarozeni = CDate(args(8))
                Dim o As Object = kzr.AiseoCtiPodleUdajuCtiAifo(pt, agenda, cinnost, ucel, aplikace, filtr, status)
                Console.WriteLine(o.Jmeno & " " & o.Prijmeni & " " & o.AdresaPobytuObj.ObecTxt & ", deti: " & o.DetiColObjPocet())
        End Select
        Console.WriteLine("Stav: " & status.Stav.ToString() & " " & status.PopisStavu)
    End Sub
End Module

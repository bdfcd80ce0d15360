' Host example for the register books (eMatKN, eMatKP, eMatKM, eMatKU) and the statistics-office
' reports (MatCSUHlaseni): creates their classes by ProgId, as the Fenix host does, fills one book or
' report from the arguments, writes it as XML and, where the part has XmlValidator, validates it.
Imports System.IO
Imports System.Xml.Serialization
Imports Syvafen.Fenix.MatCSUHlaseni.Spolecne

Module eMatBooks

    Private ns As String

    Function Main(args As String()) As Integer
        If args.Length < 4 Then
            Console.WriteLine("eMatBooks KN|KP|KM|KU vystup.xml datum(yyyy-MM-dd) ""Jmeno Prijmeni"" [""Jmeno Prijmeni"" ...]")
            Console.WriteLine("eMatBooks CSU vystup.xml datum(yyyy-MM-dd) ""Zenich"" ""Nevesta""  |  CSU vystup.xml datum ""Zemrely""")
            Return 2
        End If
        Dim datum As Date = Date.ParseExact(args(2), "yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture)
        Dim osoby As String() = args.Skip(3).ToArray()
        If args(0).ToUpperInvariant() = "CSU" Then Return Hlaseni(args(1), datum, osoby)
        Return Kniha(args(0).ToUpperInvariant(), args(1), datum, osoby)
    End Function

    Private Function Kniha(druh As String, soubor As String, datum As Date, osoby As String()) As Integer
        Dim nazvy = New Dictionary(Of String, String) From {{"KN", "Narozeni"}, {"KP", "Partnerstvi"}, {"KM", "Manzelstvi"}, {"KU", "Umrti"}}
        Dim nazev As String = nazvy(druh)
        ns = "Syvafen.Fenix.eMat" & druh

        Dim knihy As Object = Novy("knihy" & nazev.ToLowerInvariant() & "type")
        Dim jednaKniha As Object = Novy("kniha" & nazev.ToLowerInvariant() & "type")
        jednaKniha.knihaid = jednaKniha.KnihaNewGuid(False)
        jednaKniha.knihaIdentifikace = Novy("knihaidentifikacetype")
        jednaKniha.knihaIdentifikace.druh = druh
        jednaKniha.knihaIdentifikace.nazevMatricnihoUradu = "Matriční úřad"
        CallByName(knihy, "Kniha" & nazev & "FieldAdd", CallType.Method, jednaKniha)

        Dim zaznam As Object = Novy("zaznamtype")
        zaznam.zaznamid = zaznam.ZaznamNewGuid(False)
        jednaKniha.ZaznamFieldAdd(zaznam)

        Dim verze As Object = Novy("verzetype")
        verze.cisloVerze = "1"
        verze.datumProvedeniZapisu = Date.Today
        verze.matrikar = Osoba("matrikartype", Environment.UserName & " Matrikář")
        Select Case druh
            Case "KN"
                verze.dite = Osoba("ditetype", osoby(0))
                verze.dite.datumNarozeni = Udaj(datum.ToString("yyyy-MM-dd"))
                If osoby.Length > 1 Then verze.otec = Osoba("rodictype", osoby(1))
                If osoby.Length > 2 Then verze.matka = Osoba("rodictype", osoby(2))
            Case "KP", "KM"
                Dim pary = If(druh = "KP", {"Partnerstvi", "partner1", "partner2", "partner"}, {"Manzelstvi", "muz", "zena", "manzel"})
                Dim misto As Object = Novy("adresatype")
                misto.celyText = Udaj(jednaKniha.knihaIdentifikace.nazevMatricnihoUradu)
                CallByName(verze, "mistoUzavreni" & pary(0), CallType.Set, misto)
                CallByName(verze, If(druh = "KP", "datumUzavreniPatnerstvi", "datumUzavreniManzelstvi"), CallType.Set, Udaj(datum.ToString("yyyy-MM-dd")))
                CallByName(verze, pary(1), CallType.Set, Osoba(pary(3), osoby(0)))
                CallByName(verze, pary(2), CallType.Set, Osoba(pary(3), osoby(1)))
                If druh = "KM" Then
                    verze.dohodaManzeluOPrijmeni = Novy("dohodamanzeluoprijmenitype")
                    verze.dohodaManzeluOPrijmeni.muz = verze.muz.prijmeni
                    verze.dohodaManzeluOPrijmeni.zena = verze.muz.prijmeni
                End If
            Case "KU"
                verze.zemrely = Osoba("zemrelytype", osoby(0))
                verze.datumUmrti = Udaj(datum.ToString("yyyy-MM-dd"))
                If osoby.Length > 1 Then verze.zijiciManzelNeboPartner = Osoba("zijicimanzelnebopartnertype", osoby(1))
        End Select
        Dim poznamka As Object = Novy("poznamkatype")
        poznamka.Value = "Zapsáno podle přihlášky."
        poznamka.poznamka = True
        verze.ZaznamyAOpravyPredPodpisemFielddAdd(poznamka)
        zaznam.VerzeFieldAdd(verze)

        Dim zprava As String = ""
        If Not knihy.SerializeToXml(soubor, zprava) Then
            Console.WriteLine(zprava)
            Return 1
        End If
        Console.WriteLine("Zapsáno: " & soubor & " (kniha " & jednaKniha.knihaid & ", záznam " & zaznam.zaznamid & ")")

        If druh = "KP" OrElse druh = "KM" Then
            Dim xsd As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "knihy" & nazev & ".xsd")
            Dim validator As Object = Novy("XmlValidator")
            Dim platny As Boolean = validator.ValidateFileXML(soubor, xsd, zprava)
            Console.WriteLine(If(platny, "Soubor odpovídá schématu " & xsd, zprava))
            If Not platny Then Return 1
        End If
        Return 0
    End Function

    ' Statistics-office report: header and one record (marriage with two persons, death with one),
    ' each written by XmlSerializer as the classes define them.
    Private Function Hlaseni(soubor As String, datum As Date, osoby As String()) As Integer
        Dim hlavicka As Object = CreateObject("Syvafen.Fenix.MatCSUHlaseni.Header")
        hlavicka.Sender.Name.Value = "Matriční úřad"
        hlavicka.Sender.Contact.Email = Environment.UserName & "@localhost"
        Dim zaznam As Object
        If osoby.Length > 1 Then
            zaznam = CreateObject("Syvafen.Fenix.MatCSUHlaseni.SectionOL2026")
            zaznam.DASNA = DatumFormated(datum)
            zaznam.JMENOZ = Jmeno(osoby(0)) : zaznam.PRIJMENIZ = Prijmeni(osoby(0))
            zaznam.JMENON = Jmeno(osoby(1)) : zaznam.PRIJMENIN = Prijmeni(osoby(1))
        Else
            zaznam = CreateObject("Syvafen.Fenix.MatCSUHlaseni.SectionUL")
            zaznam.DAUMR = DatumFormated(datum)
            zaznam.JMENOZ = Jmeno(osoby(0)) : zaznam.PRIJMENIZ = Prijmeni(osoby(0))
        End If
        zaznam.vykaz_ID = hlavicka.ID
        zaznam.OBDOBI = ObdobiFormated(datum)
        Using zapis As New StreamWriter(soubor)
            Dim zapisovac As New XmlSerializer(zaznam.GetType())
            zapisovac.Serialize(zapis, zaznam)
        End Using
        Dim hlavickaXml As New XmlSerializer(hlavicka.GetType())
        hlavickaXml.Serialize(Console.Out, hlavicka)
        Console.WriteLine()
        Console.WriteLine("Zapsáno: " & soubor)
        Return 0
    End Function

    Private Function Novy(trida As String) As Object
        Return CreateObject(ns & "." & trida)
    End Function

    Private Function Udaj(hodnota As String) As Object
        Dim u As Object = Novy("kvalitaudajetype")
        u.Value = hodnota
        u.platnost = True
        u.vecnost = True
        Return u
    End Function

    Private Function Osoba(trida As String, jmenoAPrijmeni As String) As Object
        Dim o As Object = Novy(trida)
        o.jmenoAJmena = Udaj(Jmeno(jmenoAPrijmeni))
        o.prijmeni = Udaj(Prijmeni(jmenoAPrijmeni))
        Return o
    End Function

    Private Function Jmeno(jmenoAPrijmeni As String) As String
        Dim i As Integer = jmenoAPrijmeni.Trim().LastIndexOf(" "c)
        Return If(i < 0, "", jmenoAPrijmeni.Trim().Substring(0, i))
    End Function

    Private Function Prijmeni(jmenoAPrijmeni As String) As String
        Return jmenoAPrijmeni.Trim().Substring(jmenoAPrijmeni.Trim().LastIndexOf(" "c) + 1)
    End Function

End Module

Imports Syvafen.Fenix.Risre.Bussines
Imports Xunit
Imports Risre = Syvafen.Fenix.Risre.Bussines.WsRisre
Imports Risre028 = Syvafen.Fenix.Risre.Bussines.WsRisre028
Imports Risre031 = Syvafen.Fenix.Risre.Bussines.WsRisre031

' The RISRE web-service jobs through 049's own clients (WsRisreConnector, WsRisreConnector028) against the
' local replacement of the services; the database steps that follow a call are outside (OLE DB).
Public Class RisreSluzbyTests

    Private Shared Function Rezervace(Optional identifikatorRis As String = Nothing) As RezervaceFx
        Dim polozky As New RezervacePolozkaFxList
        polozky.Add(New RezervacePolozkaFx(7, 1, Nothing, Nothing, #3/31/2026#, 1500D, "CZK", "Oprava chodníku", "1234",
                                           "1", "2219", "5171", "", "1", "", "", "", "", 0D, 0D, 0D, 0D, "", "", 0, 0, 0))
        Return New RezervaceFx(7, "12345", 2026, 1, "V", 4711, #1/15/2026#, Nothing, Nothing, Nothing, 1, 0,
                               Nothing, Nothing, Nothing, Nothing, Nothing, identifikatorRis, If(identifikatorRis Is Nothing, "", "Z"), "", "jnova", Now,
                               polozky, RezervaceFx.ETypKnihy.Výdajové_rezervace, 1, "SR1", Nothing, Objednavka.EStavObj.Realizovaná)
    End Function

    ' The 031 interface (the one 058's reservation screen uses) signs the envelope it serializes: RISRE keeps a
    ' reservation whose body is as signed, and refuses one changed on its way after signing.
    <Fact>
    Public Sub Rezervace031PodepsanaSePrijmeAZmenenaPoPodpisuOdmitne()
        NastavitRisre()
        Dim rez As Risre031.RezervaceType = Volat(Rezervace(), "DejRezervaciRis031")
        rez.DokladPuvodniCislo.Value = "4731"
        Dim odpoved As Risre031.RezervaceOdpovedType = Nothing

        SDialogy(Sub() odpoved = Volat(New WsRisreConnector031, "OdeslatZalozeniRezervaceDirect", rez, Osoba(), Jednotka(), Podpis))

        Assert.Equal(Sluzba.Rezervace.Single(Function(r) r.DokladPuvodniCislo = "4731").Cislo, odpoved.RezervaceIdentifikace.RezervaceCislo.Value)
        Dim p = VolnyPortPoZavreni()
        Dim dialogy As List(Of String)
        Using cesta As New System.Net.HttpListener
            cesta.Prefixes.Add("http://127.0.0.1:" & p & "/")
            cesta.Start()
            System.Threading.Tasks.Task.Run(Sub()
                                                Dim c = cesta.GetContext()
                                                Dim pozadavek = New IO.StreamReader(c.Request.InputStream).ReadToEnd().Replace(">4732<", ">4733<")
                                                Dim b = Text.Encoding.UTF8.GetBytes(Sluzba.Zpracuj("B_EKIS_SP_REZ", pozadavek))
                                                c.Response.OutputStream.Write(b, 0, b.Length)
                                                c.Response.Close()
                                            End Sub)
            NastavitRisre("http://127.0.0.1:" & p & "/risre/ws/")
            rez.DokladPuvodniCislo.Value = "4732"
            dialogy = SDialogy(Sub() odpoved = Volat(New WsRisreConnector031, "OdeslatZalozeniRezervaceDirect", rez, Osoba(), Jednotka(), Podpis))
        End Using

        Assert.Null(odpoved)
        Assert.DoesNotContain(Sluzba.Rezervace, Function(r) r.DokladPuvodniCislo = "4733")
        Assert.Contains(dialogy, Function(t) t.Contains("Typ hlášení:Chyba") AndAlso t.Contains("Podpis zprávy není platný"))
    End Sub

    ' A user who confirms sending unsigned gets RISRE's own answer from both interfaces, not a failure before the
    ' request goes out.
    <Fact>
    Public Sub NepodepsanaRezervaceDojdeDoRisreAUzivatelVidiJejiOdpoved()
        NastavitRisre()
        Dim odpovedi As New List(Of Object)

        Dim dialogy = SDialogy(Sub()
                                   odpovedi.Add(Volat(New WsRisreConnector, "OdeslatZalozeniRezervaceDirect", Volat(Rezervace(), "DejRezervaciRis"), Osoba(), Jednotka(), Nothing))
                                   odpovedi.Add(Volat(New WsRisreConnector031, "OdeslatZalozeniRezervaceDirect", Volat(Rezervace(), "DejRezervaciRis031"), Osoba(), Jednotka(), Nothing))
                               End Sub)

        Assert.Equal({Nothing, Nothing}, odpovedi)
        Assert.Equal(2, dialogy.Where(Function(t) t.Contains("Typ hlášení:Chyba") AndAlso t.Contains("není podepsána")).Count())
    End Sub

    <Fact>
    Public Sub PodepsanaRezervaceSeZalozIAVratiCisloZRisre()
        NastavitRisre()
        Dim fx = Rezervace()
        Dim odpoved As Risre.RezervaceOdpovedType = Nothing

        Dim dialogy = SDialogy(Sub() odpoved = Volat(New WsRisreConnector, "OdeslatZalozeniRezervaceDirect",
                                                     Volat(fx, "DejRezervaciRis"), Osoba(), Jednotka(), Podpis))

        Dim ulozena = Sluzba.Rezervace.Single(Function(r) r.DokladPuvodniCislo = "4711")
        Assert.Equal(ulozena.Cislo, odpoved.RezervaceIdentifikace.RezervaceCislo.Value)
        Assert.Equal("1234", ulozena.MistoFinancni)
        Assert.Equal("I", odpoved.ZpracovaniVysledek.TypMaximum.Value)
        Assert.Contains(dialogy, Function(t) t.Contains("Typ hlášení:Informace") AndAlso t.Contains("byla založena"))
    End Sub

    <Fact>
    Public Sub DruhaRezervaceSeStejnymDoklademSeOdmitneAUzivatelVidiChybu()
        NastavitRisre()
        Sluzba.Rezervace.Add(New RisreStub.Rezervace With {.Cislo = "900002", .DokladPuvodniCislo = "4711", .MistoFinancni = "1234", .PocetPolozek = 1})
        Dim pocet = Sluzba.Rezervace.Count
        Dim odpoved As Object = "x"

        Dim dialogy = SDialogy(Sub() odpoved = Volat(New WsRisreConnector, "OdeslatZalozeniRezervaceDirect",
                                                     Volat(Rezervace(), "DejRezervaciRis"), Osoba(), Jednotka(), Podpis))

        Assert.Null(odpoved)
        Assert.Equal(pocet, Sluzba.Rezervace.Count)
        Assert.Contains(dialogy, Function(t) t.Contains("Typ hlášení:Chyba") AndAlso t.Contains("4711 už je založena"))
    End Sub

    <Fact>
    Public Sub UzavreniRezervaceSeVRisreProvedeBezHlaseni()
        NastavitRisre()
        Dim drzena As New RisreStub.Rezervace With {.Cislo = "900001", .DokladPuvodniCislo = "88", .MistoFinancni = "1234", .PocetPolozek = 1}
        Sluzba.Rezervace.Add(drzena)
        Dim odpoved As Risre.RezervaceZmenaOdpovedType = Nothing

        Dim dialogy = SDialogy(Sub() odpoved = Volat(New WsRisreConnector, "OdeslatAktualizaciRezervaceDirect",
                                                     Volat(Rezervace("900001"), "DejAktualizaciRezervaceRis", OdesilacRisre.ETypAkceRezervace.Uzavrit),
                                                     Osoba(), Jednotka(), Podpis))

        Assert.True(odpoved.RezervaceAktualizovanaPriznak.Value)
        Assert.True(drzena.Uzavrena)
        Assert.DoesNotContain(dialogy, Function(t) t.Contains("Typ hlášení"))
    End Sub

    <Fact>
    Public Sub ZmenaNeznameRezervaceVratiPriznakNeAChybu()
        NastavitRisre()
        Dim odpoved As Risre.RezervaceZmenaOdpovedType = Nothing

        Dim dialogy = SDialogy(Sub() odpoved = Volat(New WsRisreConnector, "OdeslatAktualizaciRezervaceDirect",
                                                     Volat(Rezervace("999999"), "DejAktualizaciRezervaceRis", OdesilacRisre.ETypAkceRezervace.Aktualizovat),
                                                     Osoba(), Jednotka(), Podpis))

        Assert.False(odpoved.RezervaceAktualizovanaPriznak.Value)
        Assert.Equal("E", odpoved.ZpracovaniVysledek.TypMaximum.Value)
        Assert.Contains(dialogy, Function(t) t.Contains("999999 neexistuje"))
    End Sub

    ' A re-posting of actuals goes out signed; the number RISRE gives it is then written to the database
    ' (DokladRis.SetDokladRisValue, OLE DB).
    <Fact>
    Public Sub PreuctovaniSkutecnostiSePodepsaneOdesleAJehoCisloDojdeKUlozeni()
        NastavitRisre()
        Dim doklad As New DokladRis(5, 2026, 77, "P", Nothing, 1, "1", "EKIS-77", "", #3/1/2026#, "jnova", #3/1/2026#, "12345", Nothing, #3/1/2026#)
        doklad.Polozky.Add(New DokladRisPolozka(5, 1, 1, 1, 0, 250D, "CZK", "Přeúčtování", "1234", "1", "2219", "5171", "", "1", "", "", "", "", "", 0, "jnova", #3/1/2026#))
        doklad.Polozky.Add(New DokladRisPolozka(5, 2, 2, 0, 1, 250D, "CZK", "Přeúčtování", "1234", "1", "2219", "5169", "", "1", "", "", "", "", "", 0, "jnova", #3/1/2026#))

        Dim spojeni As New WsRisreConnector

        Dim ulozeni = Record.Exception(Sub() SDialogy(Sub() spojeni.OdeslatDokladPreuctovani(doklad, Osoba(), Jednotka(), Podpis, True)))

        Assert.Contains(Sluzba.Preuctovani.Values, Function(p) p.Key = "EKIS-77" AndAlso p.Value = 2)
        Assert.Contains("SetDokladRisValue", ulozeni.ToString())
    End Sub

    Private Shared Function Opatreni(Optional cisloJednaciKapitola As String = Nothing) As RozpoctoveOpatreniFx
        Dim polozky As New RozpoctoveOpatreniPolozkaFxList
        polozky.Add(New RozpoctoveOpatreniPolozkaFx(1, 3, 1, "1234", "2219", "5171", "1", "1", "", Nothing, "CZK", -5000D, "Přesun", "R", Nothing))
        polozky.Add(New RozpoctoveOpatreniPolozkaFx(2, 3, 2, "1234", "2219", "6121", "1", "1", "", Nothing, "CZK", 5000D, "Přesun", "R", Nothing))
        Return DirectCast(Activator.CreateInstance(GetType(RozpoctoveOpatreniFx), Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing,
            New Object() {3, "12345", CShort(306), CShort(2026), CShort(12), #2/1/2026#, CShort(1), Nothing, Nothing, "CJ-1/2026", "Nová",
                          cisloJednaciKapitola, Nothing, "Přesun na opravu chodníku", Nothing, Nothing, Nothing, "jnova", #2/1/2026#, Nothing,
                          Nothing, Nothing, Nothing, Nothing, polozky, Nothing}, Nothing), RozpoctoveOpatreniFx)
    End Function

    <Fact>
    Public Sub RozpoctoveOpatreniSeZaevidujeVRisreAJehoStavSeNacte()
        NastavitRisre()
        Dim rop = Opatreni().DejRozpoctoveOpatreniRis()
        Dim spojeni As New WsRisreConnector
        Dim odpoved As Risre.RozpoctoveOpatreniOdpovedType = Nothing
        Dim vypis As Risre.RozpoctoveOpatreniVypisType = Nothing

        Dim dialogy = SDialogy(Sub()
                                   odpoved = Volat(spojeni, "OdeslatPozadavekROP", rop, Osoba(), Jednotka())
                                   vypis = Volat(spojeni, "NacistROP", rop, Osoba(), Jednotka())
                               End Sub)

        Dim drzene = Sluzba.Opatreni.Single(Function(o) o.Kapitola = "306" AndAlso o.DokladPuvodniCislo = "12")
        Assert.Equal(2, drzene.PocetPolozek)
        Assert.Equal(drzene.Cislo, odpoved.DokladRozpoctovyStav.RozpoctoveOpatreniCislo.Value)
        Assert.Equal("1", odpoved.DokladRozpoctovyStav.DokladStatus.Value)
        Assert.Equal(drzene.Cislo, vypis.DokladRozpoctovy.RozpoctoveOpatreniCislo.Value)
        Assert.Equal("I", vypis.ZpracovaniVysledek.TypMaximum.Value)
        Assert.DoesNotContain(dialogy, Function(t) t.Contains("Typ hlášení"))
    End Sub

    ' The 031 interface (the one OdesilacRisre031 sends measures through) with the chapter's reference number set.
    <Fact>
    Public Sub Opatreni031SCislemJednacimKapitolySeZaevidujeVRisre()
        NastavitRisre()
        Dim rop = Opatreni("KAP-5/2026").DejRozpoctoveOpatreniRis031()
        rop.DokladPuvodniCislo.Value = "15"
        Dim odpoved As Risre031.RozpoctoveOpatreniOdpovedType = Nothing

        SDialogy(Sub() odpoved = Volat(New WsRisreConnector031, "OdeslatPozadavekROP", rop, Osoba(), Jednotka()))

        Dim drzene = Sluzba.Opatreni.Single(Function(o) o.Kapitola = "306" AndAlso o.DokladPuvodniCislo = "15")
        Assert.Equal(drzene.Cislo, odpoved.DokladRozpoctovyStav.RozpoctoveOpatreniCislo.Value)
    End Sub

    <Fact>
    Public Sub OpatreniKtereRisreOdmitneNicNevratiAUzivatelVidiChybu()
        NastavitRisre()
        Sluzba.Opatreni.Add(New RisreStub.Opatreni With {.Cislo = "40", .Kapitola = "306", .Rok = "2026", .DokladPuvodniCislo = "13", .PocetPolozek = 1})
        Dim rop = Opatreni().DejRozpoctoveOpatreniRis()
        rop.DokladPuvodniCislo.Value = "13"
        Dim odpoved As Object = "x"

        Dim dialogy = SDialogy(Sub() odpoved = Volat(New WsRisreConnector, "OdeslatPozadavekROP", rop, Osoba(), Jednotka()))

        Assert.Null(odpoved)
        Assert.Contains(dialogy, Function(t) t.Contains("Typ hlášení:Chyba") AndAlso t.Contains("13 už je evidováno"))
    End Sub

    ' The budget state is asked for as a batch (as 058's request form does); its result comes later through the
    ' batch state and the inbox and is written to the database (RisreHlavickaStavList.UlozStavyRozpoctu, OLE DB).
    <Fact>
    Public Sub StavRozpoctuSeVyzadaDavkouAJejiVysledekDojdeKUlozeni()
        NastavitRisre()
        Dim rop As New RisreStub.Opatreni With {.Cislo = "41", .Kapitola = "306", .Rok = "2026", .DokladPuvodniCislo = "14", .PocetPolozek = 1}
        rop.Polozky.Add(New KeyValuePair(Of String(), Decimal)({"5555", "1", "2219", "6121", "1"}, 800D))
        Sluzba.Opatreni.Add(rop)
        Dim pozadavek As New Risre.RozpocetStavPozadavekType
        pozadavek.DavkaIdExterni.Value = "STRO-5555"
        pozadavek.StavDatum.Value = #6/30/2026#
        pozadavek.MistoFinancniVyber = {New Risre.MistoFinancniVyberType With {.Kod = New Risre.MistoFinancniType With {.Value = "5555"}}}
        Dim spojeni As New WsRisreConnector
        Dim davka As Risre.DavkaOdpovedType = Nothing

        Dim dialogy = SDialogy(Sub() davka = Volat(spojeni, "NacistRozpocetHlavicka", pozadavek, Osoba(), Jednotka()))

        Dim drzena = Sluzba.Davky.Single(Function(d) d.DavkaId = "STRO-5555")
        Assert.Equal(drzena.IdZpracovani, davka.Stav.DavkaIdZpracovani.Value)
        Assert.Contains(dialogy, Function(t) t.Contains("Typ hlášení:Informace") AndAlso t.Contains("STRO-5555 byla přijata"))
        Dim ulozeni = Record.Exception(Sub() SDialogy(Sub() spojeni.NacistInboxRisre(1, drzena.IdZpracovani, Osoba(), Jednotka())))
        Assert.Contains("UlozStavyRozpoctu", ulozeni.ToString())
    End Sub

    ' The batch goes out through the DBUV service; RISRE's answer is then written to the database (OLE DB,
    ' not here), and the result is read later by the processing id through the batch state and the inbox.
    <Fact>
    Public Sub DavkaUctuDojdeDoRisreAJejiVysledekSeNactePoPolozkach()
        NastavitRisre()
        Dim ucty As New RisreBanUcetList
        ucty.Add(New RisreBanUcet(1, "1234", "CZ", "0100", "123456789", "", "1", "00012345", "", "Obec Test", "", "", "", "", "", ""))
        ucty.Add(New RisreBanUcet(2, "1234", "CZ", "", "", "", "2", "", "", "", "A", "Jana", "Nová", "1980-01-31", "", ""))
        Dim spojeni As New WsRisreConnector028
        Dim davkaId As String = "", transakce As String = ""

        Dim ulozeni = Record.Exception(Sub() SDialogy(Sub() spojeni.OdeslatDavkuDBUV(ucty, Osoba(), Jednotka(), davkaId, transakce)))

        Assert.Contains("""" & davkaId & """", ulozeni.Message)
        Assert.Contains("UlozitNovouDavku", ulozeni.ToString())
        Assert.Matches("^[0-9a-f]{32}$", transakce)
        Dim prijata = Sluzba.Davky.Single(Function(d) d.DavkaId = davkaId)
        Dim opakovat As Boolean = True
        Dim vysledek As Risre028.DavkaBankaUcetVlastnikVysledekType = Nothing
        Dim dialogy = SDialogy(Sub() vysledek = spojeni.NacistInboxRisreDavkaBankaUcetVlastnikVysledek(prijata.IdZpracovani, Osoba(), Jednotka(), opakovat))

        Assert.False(opakovat)
        Assert.DoesNotContain(dialogy, Function(t) t.Contains("Typ hlášení"))
        Assert.Equal({"1", "2"}, vysledek.Polozka.Select(Function(p) p.Cislo))
        Assert.True(vysledek.Polozka(0).ZpracovaniPriznak.Value)
        Assert.False(vysledek.Polozka(1).ZpracovaniPriznak.Value)
        Assert.Contains("nemá číslo účtu", vysledek.Polozka(1).ZpracovaniVysledek.Polozka(0).Text.Value)
    End Sub

    <Fact>
    Public Sub StavNeznameDavkyUkazeChybuRisreANicNevrati()
        NastavitRisre()
        Dim opakovat As Boolean = True
        Dim vysledek As Object = "x"

        Dim dialogy = SDialogy(Sub() vysledek = New WsRisreConnector028().NacistInboxRisreDavkaBankaUcetVlastnikVysledek("neni-takova", Osoba(), Jednotka(), opakovat))

        Assert.Null(vysledek)
        Assert.False(opakovat)
        Assert.Contains(dialogy, Function(t) t.Contains("Typ hlášení:Chyba") AndAlso t.Contains("neni-takova neexistuje"))
    End Sub

    <Fact>
    Public Sub NedostupnaSluzbaSeOhlasiVyjimkouSCislemDavky()
        NastavitRisre("http://127.0.0.1:" & VolnyPortPoZavreni() & "/risre/ws/")
        Dim ucty As New RisreBanUcetList
        ucty.Add(New RisreBanUcet(1, "1234", "CZ", "0100", "123456789", "", "1", "00012345", "", "Obec Test", "", "", "", "", "", ""))
        Dim spojeni As New WsRisreConnector028
        Dim davkaId As String = "", transakce As String = ""

        Dim chyba = Record.Exception(Sub() SDialogy(Sub() spojeni.OdeslatDavkuDBUV(ucty, Osoba(), Jednotka(), davkaId, transakce)))

        Assert.StartsWith("Při odesílání dávky bankovních účtů a jejich vlastníků s identifikátorem """ & davkaId & """ nastala chyba", chyba.Message)
        Assert.IsType(Of System.Net.WebException)(chyba.InnerException)
    End Sub

    Private Shared Function VolnyPortPoZavreni() As Integer
        Dim l As New System.Net.Sockets.TcpListener(System.Net.IPAddress.Loopback, 0)
        l.Start()
        Dim p As Integer = CType(l.LocalEndpoint, System.Net.IPEndPoint).Port
        l.Stop()
        Return p
    End Function
End Class

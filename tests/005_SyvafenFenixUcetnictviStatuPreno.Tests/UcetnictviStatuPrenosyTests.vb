Imports System.IO
Imports System.Reflection
Imports System.Security.Cryptography.X509Certificates
Imports System.Threading
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines
Imports Inbox52 = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52
Imports Inbox54 = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54
Imports csuis_v2 = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2
Imports Xunit

' Reports are read from the accounting database over OLE DB, which Mono does not have; these tests
' start where the program goes on without it: the envelope of a report, the XML files it loads
' and the send to CSUIS (the local stand-in of stubs/006_*).
Public Class UcetnictviStatuPrenosyTests

    Private Const Port As Integer = 58005

    Private Shared ReadOnly Stub As New Lazy(Of Boolean)(
        Function()
            Dim t As New Thread(Sub() CsuisInboxStub.Program.Main({Port.ToString}))
            t.IsBackground = True
            t.Start()
            Thread.Sleep(500)
            Return True
        End Function)

    Private Shared Function Osoba() As ZodpovednaOsoba
        Return New ZodpovednaOsoba(1, "ZO0001", "Jana", "Nová", "jana@example.org", "123 456 789", "", "účetní",
                                   New UzivatelFenix(7, "jnova", False, ""), False, False, "")
    End Function

    Private Shared Function Obalka(ByVal telo As Object) As String
        Dim envelope As Inbox54.EnvelopeType = TvurceXML.DejKomunikacniObalku_Inbox54(Nothing, Osoba(), "TRANS-1", New UcetniJednotka("12345", "Obec Test"))
        envelope.EnvelopeBody.Item = telo
        Return TvurceXML.SerializujObjekt(envelope, TvurceXML.ETypKSerializaci.Envelope)
    End Function

    <Fact>
    Public Sub ObalkaVykazuNeseOdesilateleAPrijemceAVratiSeZeSvehoXml()
        Dim xml As String = Obalka(Nothing)

        Assert.StartsWith("<?xml version=""1.0"" encoding=""UTF-8"" ?>", xml.Replace("utf-8", "UTF-8"))
        Assert.Contains("<msg:Envelope", xml)
        Assert.Contains(">00012345</", xml)
        Assert.Contains(">00006947</", xml)
        Assert.Contains(">Jana Nová</", xml)
        Assert.DoesNotContain("SubjectId>", xml)

        Dim zpet = DirectCast(NahravacXML.DeserializujObalku(xml, GetType(Inbox54.EnvelopeType)), Inbox54.EnvelopeType)
        Assert.Equal("TRANS-1", zpet.EnvelopeHeader.TransactionId.Value)
        Assert.Equal("Obec Test", zpet.EnvelopeHeader.Sender.SubjectName.Value)
    End Sub

    <Fact>
    Public Sub ObalkaSeNevratiDoTypuKteryNeniObalkouANiZeSpatnehoXml()
        Assert.Null(NahravacXML.DeserializujObalku(Obalka(Nothing), GetType(Inbox54.MessageType)))
        Assert.Null(NahravacXML.DeserializujObalku("<msg:Envelope xmlns:msg=""x"">", GetType(Inbox54.EnvelopeType)))
    End Sub

    <Fact>
    Public Sub SouborSVykazemDaJmenoVykazuZTelaZpravyAChybejiciSouborNic()
        Dim soubor As String = Path.GetTempFileName()
        File.WriteAllText(soubor, "<msg:Envelope xmlns:msg=""urn:cz:mfcr:iissp:schemas:Messaging:v1"" xmlns:cus=""urn:cz:mfcr:iissp:schemas:Cus:v1"">" &
                          "<msg:EnvelopeBody><cus:Message><cus:MessageBody><!-- vykaz --><cus:VykazZiskuAztrat/></cus:MessageBody></cus:Message></msg:EnvelopeBody></msg:Envelope>")
        Try
            Dim nahravac As New NahravacXML(Path.GetTempFileName(), 2024, 12)
            Assert.Equal({"VykazZiskuAztrat"}, nahravac.DejJmenoVykazuZeSouboru(soubor).ToArray())
            Assert.Empty(nahravac.DejJmenoVykazuZeSouboru(soubor & ".chybi"))
        Finally
            File.Delete(soubor)
        End Try
    End Sub

    <Fact>
    Public Sub ObalkaOdeslanaDoCsuisSCertifikatemJeTamPrijata()
        Assert.True(Stub.Value)
        ' What the login reads from uc_param_ico: the CSUIS address (here the stand-in) and no proxy.
        Dim globalni As Type = GetType(Nastaveni.Globalni)
        For Each url As String In {"_UrlCsuis", "_UrlCsuisCert"}
            globalni.GetField(url, BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, "http://127.0.0.1:" & Port & "/")
        Next
        globalni.GetField("_TimeoutCSUIS", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, CShort(30))
        GetType(Nastaveni.Globalni.Proxy).GetField("_UseProxy", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, "0")

        ' The stored envelope as OdesilacVykazu reads it back before the send.
        Dim envelope = DirectCast(NahravacXML.DeserializujObalku(Obalka(New Inbox54.ZpravaTestType()), GetType(csuis_v2.EnvelopeType)), csuis_v2.EnvelopeType)
        Assert.NotNull(envelope)

        Dim chyba As String = ""
        Dim kod As Short = 0
        Assert.True(New WsConnector().OdeslatZpravuWS_C(envelope, New X509Certificate2(), chyba, kod), chyba)

        Dim inbox As New Inbox54.INBOX_ENVELOPEService With {.Url = "http://127.0.0.1:" & Port & "/"}
        Dim dotaz As New Inbox54.EnvelopeType With {.EnvelopeBody = New Inbox54.EnvelopeBodyType With {.Item = New Inbox54.InboxType With {.Item = New Inbox54.SeznamZpravPozadavekType()}}}
        inbox.Inbox(dotaz)
        Dim seznam = DirectCast(DirectCast(dotaz.EnvelopeBody.Item, Inbox54.InboxType).Item, Inbox54.SeznamZpravType)
        Assert.Contains(seznam.Zprava, Function(z) z.ZpravaNazev.Value = "ZpravaTest")
    End Sub

    <Fact>
    Public Sub ZadankaPKZBezRadkuSeNacteBezRadku()
        ' A request with no ZadankaRadek element, as the serializer reads it: the line array is Nothing.
        Dim zadanka As New Inbox52.ZadankaPKZ With {
            .Obdobi = New Inbox52.DatumType With {.Value = #12/31/2024#},
            .TerminZaslani = New Inbox52.DatumType With {.Value = #1/31/2025#},
            .ZadankaIdentifikace = New Inbox52.ZadankaIdentifikaceType With {.Value = "Z-1"}}

        Dim nactena As New InboxZadankaPKZ(zadanka, "12345")

        Assert.Equal("Z-1", nactena.ZadankaIdentifikace)
        Assert.Null(nactena.CastkaJednotkaUcetni)
    End Sub

    <Fact>
    Public Sub ObalkaNeseCasVytvoreniVUtcIMimoZonuUtc()
        Dim zona As String = Environment.GetEnvironmentVariable("TZ")
        Environment.SetEnvironmentVariable("TZ", "Europe/Prague")
        TimeZoneInfo.ClearCachedData()
        Try
            Dim envelope As Inbox54.EnvelopeType = TvurceXML.DejKomunikacniObalku_Inbox54(Nothing, Osoba(), "TRANS-2", New UcetniJednotka("12345", "Obec Test"))
            Dim posun As TimeSpan = envelope.EnvelopeHeader.DateTimeCreated.Value.ToUniversalTime() - DateTime.UtcNow
            Assert.InRange(Math.Abs(posun.TotalMinutes), 0, 1)
        Finally
            Environment.SetEnvironmentVariable("TZ", zona)
            TimeZoneInfo.ClearCachedData()
        End Try
    End Sub

    <Fact>
    Public Sub TypUdalostiStojiVSeznamuNaPoziciSveHodnoty()
        ' The events list (058) filters by the position of the chosen type.
        Dim typy As List(Of String) = UdalostList.DejSeznamTypuUdalosti(True)
        For pozice As Integer = 1 To typy.Count - 1
            Assert.Equal(pozice, CInt([Enum].Parse(GetType(Udalost.ETypUdalosti), typy(pozice))))
        Next
    End Sub
    <Fact>
    Public Sub DetailKontrolyMaNadKazdymSloupcemSvujNadpis()
        ' frmVMonitor (058) binds the rows and then sets the headers by position.
        Dim seznam As New VMonVazbaKontrolniValuesList
        seznam.Add(New VMonVazbaKontrolniValues("K1", "kontrola", "popis L", "popis P", "OK", "1", "název L", 1D, "2", "název P", 2D, 1D))
        Using formular As New System.Windows.Forms.Form, mrizka As New System.Windows.Forms.DataGridView
            formular.Controls.Add(mrizka)
            mrizka.DataSource = seznam
            DataGridViewParamSettings.SetDataGridWiewColumnHeaderParams(mrizka, VMonVazbaKontrolniValues.GetDataGridWiewColumnHeaderParams())
            Assert.Equal("Název - pravá strana", mrizka.Columns("PravaStranaNazev").HeaderText)
            Assert.Equal("Popis - pravá strana", mrizka.Columns("PravaStranaPopis").HeaderText)
            Assert.Equal("Název - levá strana", mrizka.Columns("LevaStranaNazev").HeaderText)
        End Using
    End Sub
End Class

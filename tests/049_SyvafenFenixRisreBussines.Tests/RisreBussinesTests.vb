Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Xml
Imports System.Xml.Linq
Imports Syvafen.Fenix.Risre.Bussines
Imports Xunit

' The bank accounts and their owners go to RISRE as one batch document (DBUV) per financial
' place; the accounts come from the database, the document is built from them in memory.
Public Class RisreBussinesTests

    Private Shared ReadOnly Portal As XNamespace = "urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1"

    <Fact>
    Public Sub DavkaUctuAVlastnikuNeseMistoIdAJednuPolozkuNaUcet()
        Dim ucty As New RisreBanUcetList
        ucty.Add(New RisreBanUcet(1, "1234", "CZ", "0100", "123456789", "", "1", "00012345", "", "Obec Test", "", "", "", "", "", ""))
        ucty.Add(New RisreBanUcet(2, "1234", "CZ", "", "", "CZ6508000000192000145399", "2", "", "", "", "A", "Jana", "Nová", "1980-01-31", "", ""))

        Dim davkaId As String = ""
        Dim xml As String = ucty.DataBankaUcetVlastnikDoXmlProRisrePortal(davkaId)

        Assert.Matches("^DBUV1234\d{14}$", davkaId)
        Dim doc As XDocument = XDocument.Parse(xml)
        Assert.Equal(Portal + "DataBankaUcetVlastnik", doc.Root.Name)
        Assert.Equal(davkaId, doc.Root.Attribute("DavkaID").Value)
        Dim polozky = doc.Root.Descendants().Where(Function(e) e.Name.LocalName = "Polozka").ToList()
        Assert.Equal(2, polozky.Count)
        Assert.Contains(polozky(0).Descendants(), Function(e) e.Name.LocalName = "Cislo" AndAlso e.Value = "123456789")
        Assert.Contains(polozky(1).Descendants(), Function(e) e.Name.LocalName = "IBAN" AndAlso e.Value = "CZ6508000000192000145399")
        Assert.Contains(doc.Root.Descendants(), Function(e) e.Name.LocalName = "MistoFinancni" AndAlso e.Value = "1234")
    End Sub

    <Fact>
    Public Sub PrazdnaDavkaNedaZadnyDokumentAniId()
        Dim davkaId As String = "x"
        Assert.Equal("", New RisreBanUcetList().DataBankaUcetVlastnikDoXmlProRisrePortal(davkaId))
        Assert.Equal("", davkaId)
    End Sub

    ' Messages to RISRE carry the sender's signature of the envelope body in the envelope footer.
    <Fact>
    Public Sub PodpisObalkyJeVPaticceAOveriSeJenNezmenenaZprava()
        ' A test signing certificate (self-signed, RSA 2048, SHA-256) with its key, password "x".
        Dim cert As New X509Certificate2(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "podpis.pfx"), "x", X509KeyStorageFlags.Exportable)
        Dim obalka As String = "<msg:Envelope xmlns:msg=""urn:cz:mfcr:iissp:schemas:Messaging:v1"">" &
            "<msg:EnvelopeBody Id=""EnvelopeBody""><Rezervace>1</Rezervace></msg:EnvelopeBody><msg:EnvelopeFooter /></msg:Envelope>"

        Dim podepsana As String = WsRisreConnector.SignEnvelope(obalka, "#EnvelopeBody", cert)

        Dim doc As New XmlDocument With {.PreserveWhitespace = True}
        doc.LoadXml(podepsana)
        Dim podpis = DirectCast(doc.GetElementsByTagName("Signature", SignedXml.XmlDsigNamespaceUrl)(0), XmlElement)
        Assert.Equal("msg:EnvelopeFooter", podpis.ParentNode.Name)
        Dim overeni As New SignedXml(doc)
        overeni.LoadXml(podpis)
        Assert.True(overeni.CheckSignature(cert, True))

        doc.GetElementsByTagName("Rezervace")(0).InnerText = "2"
        Dim zmenena As New SignedXml(doc)
        zmenena.LoadXml(podpis)
        Assert.False(zmenena.CheckSignature(cert, True))
    End Sub
End Class

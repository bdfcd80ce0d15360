using System;
using System.IO;
using System.Xml.Linq;
using System.Xml.Serialization;
using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis;
using Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base;
using Inbox56 = Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56;
using Xunit;

public class SchemaXmlTests
{
    static string Serialize<T>(T value)
    {
        var writer = new StringWriter();
        new XmlSerializer(typeof(T)).Serialize(writer, value);
        return writer.ToString();
    }

    [Fact]
    public void Statement_with_header_and_rows_serializes_and_reads_back()
    {
        var vykaz = new Inbox56.VykazFinSPORIS { VykazHlavicka = new Inbox56.VykazHlavickaType() };
        IVykazHlavicka hlavicka = vykaz.VykazHlavicka;
        hlavicka.SubjektICOValue = "00012345";
        hlavicka.DatumVykazValue = new DateTime(2026, 6, 30);
        vykaz.CastI = new[]
        {
            new Inbox56.VykazFinSPORISVykazRadek
            {
                PolozkaCislo = new Inbox56.PolozkaFinType { Value = "1111" },
                RozpocetSkutecnost = new Inbox56.FinancniCastkaType { Value = 1234.5m },
            },
        };

        var xml = XDocument.Parse(Serialize(vykaz));

        XNamespace ns = XMLTools.GetXmlNamespaceVykazu(typeof(Inbox56.VykazFinSPORIS));
        Assert.Equal("urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1", ns.NamespaceName);
        Assert.Equal("1234.5", xml.Root.Element(ns + "CastI").Element(ns + "VykazRadek").Element(ns + "RozpocetSkutecnost").Value);
        var back = (Inbox56.VykazFinSPORIS)new XmlSerializer(typeof(Inbox56.VykazFinSPORIS)).Deserialize(new StringReader(xml.ToString()));
        Assert.Equal("00012345", back.VykazHlavicka.SubjektICOValue);
        Assert.Equal(new DateTime(2026, 6, 30), back.VykazHlavicka.DatumVykazValue);
        Assert.Equal("1111", back.CastI[0].PolozkaCislo.Value);
        Assert.Equal(1234.5m, back.CastI[0].RozpocetSkutecnost.Value);
    }
}

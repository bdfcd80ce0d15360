using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Syvafen.Fenix.eMatKP;
using Xunit;

public class KnihyPartnerstviTests
{
    static readonly string Schema = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "knihyPartnerstvi.xsd");

    static kvalitaudajetype Udaj(string value)
    {
        return new kvalitaudajetype { Value = value, platnost = true, vecnost = true };
    }

    static knihypartnerstvitype Book(string knihaid)
    {
        var knihy = new knihypartnerstvitype { matricniuradid = "582786" };
        var kniha = new knihapartnerstvitype { knihaid = knihaid, knihaIdentifikace = new knihaidentifikacetype { nazevMatricnihoUradu = "Brno" } };
        knihy.KnihaPartnerstviFieldAdd(kniha);
        var zaznam = new zaznamtype();
        zaznam.zaznamid = zaznam.ZaznamNewGuid(false);
        kniha.ZaznamFieldAdd(zaznam);
        var verze = new verzetype
        {
            cisloVerze = "1",
            mistoUzavreniPartnerstvi = new adresatype { celyText = Udaj("Brno"), obec = Udaj("Brno") },
            datumUzavreniPatnerstvi = Udaj("2026-05-02"),
            partner1 = new partner { jmenoAJmena = Udaj("Jana"), prijmeni = Udaj("Malá") },
            rodicePartnera1 = new rodicetype { matka = new rodictype { prijmeni = Udaj("Malá") } },
            partner2 = new partner { prijmeni = Udaj("Velká"), osobniStav = Udaj("svobodná") },
            datumProvedeniZapisu = new DateTime(2026, 5, 4),
            matrikar = new matrikartype { jmenoAJmena = Udaj("Eva"), prijmeni = Udaj("Svobodová") },
        };
        verze.ZaznamyAOpravyPredPodpisemFielddAdd(new poznamkatype { Value = "oprava", poznamka = true });
        verze.DodatecneZaznamyAOpravyFieldAdd(new dodatecnezaznamyaopravytype { text = Udaj("dodatek"), datum = new DateTime(2026, 6, 1), matrikar = verze.matrikar, poradoveCislo = "1" });
        zaznam.VerzeFieldAdd(verze);
        return knihy;
    }

    static string Written(knihypartnerstvitype knihy)
    {
        string file = Path.GetTempFileName();
        Assert.True(knihy.SerializeToXml(file, out string message), message);
        return file;
    }

    [Fact]
    public void BookFilledThroughTheAddMethodsIsWrittenAsThePartnershipBook()
    {
        knihypartnerstvitype knihy = Book(new knihapartnerstvitype().KnihaNewGuid(false));
        string file = Written(knihy);
        try
        {
            XElement root = XDocument.Load(file).Root;
            Assert.Equal("knihyPartnerstvi", root.Name.LocalName);
            XElement book = root.Elements("knihaPartnerstvi").Single();
            Assert.Equal(knihy.knihaPartnerstvi[0].knihaid, (string)book.Attribute("knihaid"));
            XElement version = book.Element("zaznam").Elements("verze").Single();
            Assert.Equal("Malá", version.Element("partner1").Element("prijmeni").Value);
            Assert.Equal("Malá", version.Element("rodicePartnera1").Element("matka").Element("prijmeni").Value);
            Assert.Equal("svobodná", version.Element("partner2").Element("osobniStav").Value);
            Assert.Equal("true", (string)version.Element("zaznamyAOpravyPredPodpisem").Attribute("poznamka"));
            Assert.Equal("2026-06-01", (string)version.Element("dodatecneZaznamyAOpravy").Element("datum"));
        }
        finally
        {
            File.Delete(file);
        }
    }

    [Fact]
    public void WrittenBookPassesTheShippedSchema()
    {
        string file = Written(Book(Guid.NewGuid().ToString()));
        try
        {
            string message = "";
            Assert.True(new XmlValidator().ValidateFileXML(file, Schema, ref message), message);
            Assert.Equal("", message);
        }
        finally
        {
            File.Delete(file);
        }
    }

    [Fact]
    public void BookWithoutItsKnihaidFailsTheSchemaWithTheReason()
    {
        string file = Written(Book(null));
        try
        {
            string message = "";
            Assert.False(new XmlValidator().ValidateFileXML(file, Schema, ref message));
            Assert.StartsWith("Při kontrole souboru " + file + " byly nalezeny nedostatky: ", message);
            Assert.Contains("Chyba: ", message);
            Assert.Contains("knihaid", message);
        }
        finally
        {
            File.Delete(file);
        }
    }

    [Fact]
    public void CutOffFileIsRefusedWithTheParsersMessage()
    {
        string file = Written(Book(Guid.NewGuid().ToString()));
        try
        {
            string text = File.ReadAllText(file);
            File.WriteAllText(file, text.Substring(0, text.Length / 2));
            string parser = Assert.Throws<System.Xml.XmlException>(() => XDocument.Load(file)).Message;
            string message = "";
            Assert.False(new XmlValidator().ValidateFileXML(file, Schema, ref message));
            Assert.StartsWith("Při kontrole souboru " + file + " byly nalezeny nedostatky: ", message);
            Assert.Contains(parser, message);
        }
        finally
        {
            File.Delete(file);
        }
    }

    [Fact]
    public void SerializeToXmlRefusesAReadOnlyOrHiddenFileAndLeavesIt()
    {
        string dir = Path.Combine(Path.GetTempPath(), "kp-" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(dir);
        string readOnly = Path.Combine(dir, "kniha.xml");
        // Mono reports a file whose name starts with a dot as hidden; Windows takes the attribute.
        string hidden = Path.Combine(dir, ".kniha.xml");
        try
        {
            File.WriteAllText(readOnly, "puvodni");
            File.SetAttributes(readOnly, FileAttributes.ReadOnly);
            File.WriteAllText(hidden, "puvodni");
            File.SetAttributes(hidden, File.GetAttributes(hidden) | FileAttributes.Hidden);

            foreach (string file in new[] { readOnly, hidden })
            {
                Assert.False(new knihypartnerstvitype().SerializeToXml(file, out string message));
                Assert.Equal("Chyba při serializaci: Soubor " + file + " již existuje a nelze přepsat.", message);
                Assert.Equal("puvodni", File.ReadAllText(file));
            }
        }
        finally
        {
            File.SetAttributes(readOnly, FileAttributes.Normal);
            Directory.Delete(dir, true);
        }
    }
}

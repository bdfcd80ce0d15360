using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Syvafen.Fenix.eMatKM;
using Xunit;

public class KnihyManzelstviTests
{
    static readonly string Schema = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "knihyManzelstvi.xsd");

    static kvalitaudajetype Udaj(string value)
    {
        return new kvalitaudajetype { Value = value, platnost = true, vecnost = true };
    }

    static knihymanzelstvitype Book(string cisloVerze)
    {
        var knihy = new knihymanzelstvitype { matricniuradid = "586846" };
        var kniha = new knihamanzelstvitype { knihaIdentifikace = new knihaidentifikacetype { nazevMatricnihoUradu = "Jihlava", okres = "Jihlava" } };
        kniha.knihaid = kniha.KnihaNewGuid(false);
        knihy.KnihaManzelstviFieldAdd(kniha);
        var zaznam = new zaznamtype { udalost = udalosttype.partnerství, zaznamIdentifikace = new zaznamidentifikacetype { list = "4" } };
        zaznam.zaznamid = zaznam.ZaznamNewGuid(false);
        kniha.ZaznamFieldAdd(zaznam);
        var verze = new verzetype
        {
            cisloVerze = cisloVerze,
            mistoUzavreniManzelstvi = new adresatype { celyText = Udaj("Jihlava, radnice") },
            datumUzavreniManzelstvi = Udaj("2026-06-20"),
            muz = new manzel { jmenoAJmena = Udaj("Karel"), prijmeni = Udaj("Dvořák") },
            zena = new manzel { prijmeni = Udaj("Svobodová"), osobniStav = Udaj("svobodná") },
            rodiceZeny = new rodicetype { otec = new rodictype { prijmeni = Udaj("Svoboda") } },
            dohodaManzeluOPrijmeni = new dohodamanzeluoprijmenitype { muz = Udaj("Dvořák"), zena = Udaj("Dvořáková"), kolonkaSpolecne = Udaj("X") },
            svedkove = new svedkovetype
            {
                svedek1 = new svedektype { jmenoAJmena = Udaj("Jan"), prijmeni = Udaj("Král") },
                svedek2 = new svedektype { jmenoAJmena = Udaj("Ida"), prijmeni = Udaj("Malá"), datumNarozeni = Udaj("1990-01-01") },
            },
            datumProvedeniZapisu = new DateTime(2026, 6, 22),
            matrikar = new matrikartype { jmenoAJmena = Udaj("Eva"), prijmeni = Udaj("Nová") },
        };
        verze.ZaznamyAOpravyPredPodpisemFielddAdd(new poznamkatype { Value = "oprava", poznamka = true });
        verze.DodatecneZaznamyAOpravyFieldAdd(new dodatecnezaznamyaopravytype { text = Udaj("dodatek"), datum = new DateTime(2026, 7, 1), matrikar = verze.matrikar, poradoveCislo = "1" });
        zaznam.VerzeFieldAdd(verze);
        return knihy;
    }

    static string Written(knihymanzelstvitype knihy)
    {
        string file = Path.GetTempFileName();
        Assert.True(knihy.SerializeToXml(file, out string message), message);
        Assert.Equal("", message);
        return file;
    }

    [Fact]
    public void BookFilledThroughTheAddMethodsIsWrittenAsTheMarriageBook()
    {
        knihymanzelstvitype knihy = Book("1");
        string file = Written(knihy);
        try
        {
            XElement root = XDocument.Load(file).Root;
            Assert.Equal("knihyManzelstvi", root.Name.LocalName);
            Assert.Equal("586846", (string)root.Attribute("matricniuradid"));
            XElement book = root.Elements("knihaManzelstvi").Single();
            Assert.Equal(knihy.knihaManzelstvi[0].knihaid, (string)book.Attribute("knihaid"));
            XElement record = book.Elements("zaznam").Single();
            Assert.Equal("partnerství", (string)record.Attribute("udalost"));
            Assert.Equal("4", (string)record.Element("zaznamIdentifikace").Element("list"));
            XElement version = record.Elements("verze").Single();
            Assert.Equal("Dvořák", version.Element("muz").Element("prijmeni").Value);
            Assert.Equal("Svoboda", version.Element("rodiceZeny").Element("otec").Element("prijmeni").Value);
            Assert.Equal("Dvořáková", version.Element("dohodaManzeluOPrijmeni").Element("zena").Value);
            Assert.Equal("X", version.Element("dohodaManzeluOPrijmeni").Element("kolonkaSpolecne").Value);
            Assert.Equal(new[] { "Král", "Malá" }, version.Element("svedkove").Elements().Select(s => s.Element("prijmeni").Value));
            Assert.Equal("true", (string)version.Element("zaznamyAOpravyPredPodpisem").Attribute("poznamka"));
            Assert.Equal("Nová", version.Element("dodatecneZaznamyAOpravy").Element("matrikar").Element("prijmeni").Value);
        }
        finally
        {
            File.Delete(file);
        }
    }

    [Fact]
    public void WrittenBookPassesTheShippedSchema()
    {
        string file = Written(Book("2"));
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
    public void VersionNumberThatIsNoIntegerFailsTheSchemaWithTheReason()
    {
        string file = Written(Book("první"));
        try
        {
            string message = "";
            Assert.False(new XmlValidator().ValidateFileXML(file, Schema, ref message));
            Assert.StartsWith("Při kontrole souboru " + file + " byly nalezeny nedostatky: ", message);
            Assert.Contains("Chyba: ", message);
            Assert.Contains("cisloVerze", message);
        }
        finally
        {
            File.Delete(file);
        }
    }

    [Fact]
    public void CutOffFileIsRefusedWithTheParsersMessage()
    {
        string file = Written(Book("2"));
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
        string dir = Path.Combine(Path.GetTempPath(), "km-" + Guid.NewGuid().ToString("N"));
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
                Assert.False(new knihymanzelstvitype().SerializeToXml(file, out string message));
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

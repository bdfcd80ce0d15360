using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Syvafen.Fenix.eMatKU;
using Xunit;

public class KnihyUmrtiTests
{
    static kvalitaudajetype Udaj(string value)
    {
        return new kvalitaudajetype { Value = value, platnost = true, vecnost = true };
    }

    [Fact]
    public void BookFilledThroughTheAddMethodsIsWrittenAsTheDeathBook()
    {
        var knihy = new knihyumrtitype();
        var kniha = new knihaumrtitype { knihaIdentifikace = new knihaidentifikacetype { druh = "U", nazevMatricnihoUradu = "Jihlava" } };
        kniha.knihaid = kniha.KnihaNewGuid(false);
        knihy.KnihaUmrtiFieldAdd(kniha);
        knihy.KnihaUmrtiFieldAdd(new knihaumrtitype { knihaid = "druha" });
        var zaznam = new zaznamtype();
        zaznam.zaznamid = zaznam.ZaznamNewGuid(false);
        kniha.ZaznamFieldAdd(zaznam);
        var verze = new verzetype
        {
            cisloVerze = "1",
            datumUmrti = Udaj("2026-11-30"),
            zemrely = new zemrelytype { prijmeni = Udaj("Starý"), mistoTrvalehoPobytu = new adresatype { obec = Udaj("Jihlava") } },
            zijiciManzelNeboPartner = new zijicimanzelnebopartnertype { prijmeni = Udaj("Stará") },
            datumProvedeniZapisu = new DateTime(2026, 12, 2),
        };
        verze.ZaznamyAOpravyPredPodpisemFielddAdd(new poznamkatype { Value = "oprava", poznamka = true });
        verze.DodatecneZaznamyAOpravyFieldAdd(new dodatecnezaznamyaopravytype { text = Udaj("dodatek"), poradoveCislo = "3" });
        zaznam.VerzeFieldAdd(verze);

        string file = Path.GetTempFileName();
        try
        {
            Assert.True(knihy.SerializeToXml(file, out string message), message);

            XElement root = XDocument.Load(file).Root;
            Assert.Equal("knihyUmrti", root.Name.LocalName);
            Assert.Equal(new[] { kniha.knihaid, "druha" }, root.Elements("knihaUmrti").Select(b => (string)b.Attribute("knihaid")));
            XElement record = root.Elements("knihaUmrti").First().Elements("zaznam").Single();
            Assert.Equal(zaznam.zaznamid, (string)record.Attribute("zaznamid"));
            Assert.NotEqual(Guid.Empty, Guid.Parse(zaznam.zaznamid));
            XElement version = record.Elements("verze").Single();
            Assert.Equal("Starý", version.Element("zemrely").Element("prijmeni").Value);
            Assert.Equal("Jihlava", version.Element("zemrely").Element("mistoTrvalehoPobytu").Element("obec").Value);
            Assert.Equal("Stará", version.Element("zijiciManzelNeboPartner").Element("prijmeni").Value);
            Assert.Equal("true", (string)version.Element("datumUmrti").Attribute("vecnost"));
            Assert.Equal("true", (string)version.Element("zaznamyAOpravyPredPodpisem").Attribute("poznamka"));
            Assert.Equal("3", (string)version.Element("dodatecneZaznamyAOpravy").Attribute("poradoveCislo"));
            Assert.Equal("2026-12-02", (string)version.Element("datumProvedeniZapisu"));
        }
        finally
        {
            File.Delete(file);
        }
    }

    [Fact]
    public void SerializeToXmlRefusesAReadOnlyOrHiddenFileAndLeavesIt()
    {
        string dir = Path.Combine(Path.GetTempPath(), "ku-" + Guid.NewGuid().ToString("N"));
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
                Assert.False(new knihyumrtitype().SerializeToXml(file, out string message));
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

using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Syvafen.Fenix.eMatKN;
using Xunit;

public class KnihyNarozeniTests
{
    static kvalitaudajetype Udaj(string value)
    {
        return new kvalitaudajetype { Value = value, platnost = true, vecnost = false };
    }

    [Fact]
    public void BookFilledThroughTheAddMethodsIsWrittenAsTheBirthBook()
    {
        var knihy = new knihynarozenitype { matricniuradid = "582786" };
        var kniha = new knihanarozenitype { knihaIdentifikace = new knihaidentifikacetype { druh = "N", nazevMatricnihoUradu = "Brno" } };
        kniha.knihaid = kniha.KnihaNewGuid(false);
        knihy.KnihaNarozeniFieldAdd(kniha);
        var zaznam = new zaznamtype { zaznamIdentifikace = new zaznamidentifikacetype { cisloSvazku = "7", poradoveCislo = "12" } };
        zaznam.zaznamid = zaznam.ZaznamNewGuid(true);
        kniha.ZaznamFieldAdd(zaznam);
        var verze = new verzetype
        {
            cisloVerze = "1",
            datumProvedeniZapisu = new DateTime(2026, 3, 16, 10, 30, 0),
            dite = new ditetype { jmenoAJmena = Udaj("Petr"), prijmeni = Udaj("Novák"), datumNarozeni = Udaj("2026-03-14") },
            matka = new rodictype { prijmeni = Udaj("Nováková"), mistoTrvalehoPobytu = new adresatype { celyText = Udaj("Brno") } },
            matrikar = new matrikartype { prijmeni = Udaj("Svobodová") },
        };
        verze.ZaznamyAOpravyPredPodpisemFielddAdd(new poznamkatype { Value = "první", poznamka = true });
        verze.ZaznamyAOpravyPredPodpisemFielddAdd(new poznamkatype { Value = "druhá" });
        verze.DodatecneZaznamyAOpravyFieldAdd(new dodatecnezaznamyaopravytype { text = Udaj("dodatek"), datum = new DateTime(2026, 4, 1), poradoveCislo = "1" });
        zaznam.VerzeFieldAdd(verze);
        zaznam.VerzeFieldAdd(new verzetype { cisloVerze = "2" });

        string file = Path.GetTempFileName();
        try
        {
            Assert.True(knihy.SerializeToXml(file, out string message), message);
            Assert.Equal("", message);

            XElement root = XDocument.Load(file).Root;
            Assert.Equal("knihyNarozeni", root.Name.LocalName);
            Assert.Equal("582786", (string)root.Attribute("matricniuradid"));
            XElement book = root.Elements("knihaNarozeni").Single();
            Assert.True(Guid.TryParse((string)book.Attribute("knihaid"), out Guid id) && id != Guid.Empty);
            Assert.Equal("Brno", (string)book.Element("knihaIdentifikace").Element("nazevMatricnihoUradu"));
            XElement record = book.Elements("zaznam").Single();
            Assert.Equal(Guid.Empty.ToString(), (string)record.Attribute("zaznamid"));
            Assert.Equal("12", (string)record.Element("zaznamIdentifikace").Element("poradoveCislo"));
            Assert.Equal(new[] { "1", "2" }, record.Elements("verze").Select(v => (string)v.Attribute("cisloVerze")));
            XElement first = record.Elements("verze").First();
            XElement surname = first.Element("dite").Element("prijmeni");
            Assert.Equal("Novák", surname.Value);
            Assert.Equal("true", (string)surname.Attribute("platnost"));
            Assert.Equal("false", (string)surname.Attribute("vecnost"));
            Assert.Equal("Brno", first.Element("matka").Element("mistoTrvalehoPobytu").Element("celyText").Value);
            Assert.Equal(new[] { "první|true", "druhá|false" },
                first.Elements("zaznamyAOpravyPredPodpisem").Select(n => n.Value + "|" + (string)n.Attribute("poznamka")));
            Assert.Equal("2026-03-16", (string)first.Element("datumProvedeniZapisu"));
            XElement addition = first.Elements("dodatecneZaznamyAOpravy").Single();
            Assert.Equal("2026-04-01", (string)addition.Element("datum"));
            Assert.Equal("1", (string)addition.Attribute("poradoveCislo"));
        }
        finally
        {
            File.Delete(file);
        }
    }

    [Fact]
    public void SerializeToXmlRefusesAReadOnlyOrHiddenFileAndLeavesIt()
    {
        string dir = Path.Combine(Path.GetTempPath(), "kn-" + Guid.NewGuid().ToString("N"));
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
                Assert.False(new knihynarozenitype().SerializeToXml(file, out string message));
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

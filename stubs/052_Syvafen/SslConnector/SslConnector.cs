// Stand-in for the records-service (eObec/eZop) client `Syvafen.Fenix.SSL.eObec.SslConnector` and the service it
// talks to, which can't be had here. Only the members 052 (CPohlEObec) calls. The service's documents, files and
// dispatches are kept in one XML file: SSL_EOBEC_STORE, else eObec.xml in the temp folder. A delivery result is
// written onto a dispatch (attributes `doruceno`, `datum_doruceni`) by whoever plays the post office.
using System;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace Syvafen.Fenix.SSL.eObec
{
    public class SslConnector
    {
        public enum ETyoOsobyVypraveni { fyzickaOsoba, PravniOsoba }

        public enum EVysledekDoruceni { nedoruceno, doruceno, OddaneKDodejeDoruceno, Vyzvednuto, Vraceno }

        private string _soubor;
        private string _uzivatel;

        public void Initialize(string gConnect, string aplikace, string uzivatel)
        {
            _soubor = Environment.GetEnvironmentVariable("SSL_EOBEC_STORE");
            if (string.IsNullOrEmpty(_soubor)) _soubor = Path.Combine(Path.GetTempPath(), "eObec.xml");
            _uzivatel = uzivatel;
        }

        private XDocument Nacti()
        {
            return File.Exists(_soubor) ? XDocument.Load(_soubor) : new XDocument(new XElement("spisovka", new XAttribute("posledni", 0)));
        }

        private string DalsiId(XDocument doc)
        {
            var cislo = (int)doc.Root.Attribute("posledni") + 1;
            doc.Root.SetAttributeValue("posledni", cislo);
            return cislo.ToString();
        }

        private XElement Dokument(XDocument doc, string id, ref string chyba)
        {
            var dok = doc.Root.Elements("dokument").FirstOrDefault(d => (string)d.Attribute("id") == id);
            if (dok == null) chyba = "Dokument " + id + " ve spisové službě neexistuje.";
            else if ((string)dok.Attribute("storno") == "1") { chyba = "Dokument " + id + " je stornován."; dok = null; }
            return dok;
        }

        public bool ZalozVlastniDokument(string vec, string spisId, ref string cisloJednaci, ref string identSpisu, ref string identDokumentu, ref string chyba)
        {
            if (string.IsNullOrEmpty(vec)) { chyba = "Věc dokumentu není zadána."; return false; }
            var doc = Nacti();
            identDokumentu = DalsiId(doc);
            identSpisu = string.IsNullOrEmpty(spisId) ? "S" + identDokumentu : spisId;
            cisloJednaci = identDokumentu + "/" + DateTime.Today.Year;
            doc.Root.Add(new XElement("dokument", new XAttribute("id", identDokumentu), new XAttribute("spis", identSpisu),
                new XAttribute("cj", cisloJednaci), new XAttribute("vec", vec), new XAttribute("nazev", vec),
                new XAttribute("zalozil", _uzivatel ?? "")));
            doc.Save(_soubor);
            return true;
        }

        public bool StornoDokumentu(string idDokumentu, ref string chyba)
        {
            var doc = Nacti();
            var dok = doc.Root.Elements("dokument").FirstOrDefault(d => (string)d.Attribute("id") == idDokumentu || (string)d.Attribute("spis") == idDokumentu);
            if (dok == null) { chyba = "Dokument " + idDokumentu + " ve spisové službě neexistuje."; return false; }
            dok.SetAttributeValue("storno", 1);
            doc.Save(_soubor);
            return true;
        }

        public bool UlozSoubor(string idDokumentu, byte[] data, string jmenoSouboru, string nazev, ref string idSouboru, ref string chyba)
        {
            var doc = Nacti();
            var dok = Dokument(doc, idDokumentu, ref chyba);
            if (dok == null) return false;
            idSouboru = DalsiId(doc);
            dok.Add(new XElement("soubor", new XAttribute("id", idSouboru), new XAttribute("jmeno", jmenoSouboru ?? ""),
                new XAttribute("nazev", nazev ?? ""), Convert.ToBase64String(data ?? new byte[0])));
            doc.Save(_soubor);
            return true;
        }

        public bool ZmenDokumentNazev(string idDokumentu, string nazev, ref string chyba)
        {
            var doc = Nacti();
            var dok = Dokument(doc, idDokumentu, ref chyba);
            if (dok == null) return false;
            dok.SetAttributeValue("nazev", nazev);
            doc.Save(_soubor);
            return true;
        }

        public bool ZalozVypraveni(string idDokumentu, ETyoOsobyVypraveni typOsoby, string jmeno, string prijmeni,
            string ulice, string cisDomovni, string cisOrient, string castObce, string obec, string psc, string dodaciPosta,
            string stat, string rodneCislo, DateTime datumNarozeni, string lhutaT30, string ico, string nazevFirmy,
            string nazevFirmy2, string typZaslaniDokumentu, string zpusobDoruceni, string postovniSluzby,
            ref string vypraveniExterniId, ref string vypraveniId, ref string chyba)
        {
            var doc = Nacti();
            var dok = Dokument(doc, idDokumentu, ref chyba);
            if (dok == null) return false;
            if (string.IsNullOrEmpty(obec) || (typOsoby == ETyoOsobyVypraveni.fyzickaOsoba ? string.IsNullOrEmpty(prijmeni) : string.IsNullOrEmpty(nazevFirmy)))
            {
                chyba = "Adresát vypravení není úplný.";
                return false;
            }
            vypraveniId = DalsiId(doc);
            vypraveniExterniId = idDokumentu + "-" + vypraveniId;
            var adresat = typOsoby == ETyoOsobyVypraveni.fyzickaOsoba ? (jmeno + " " + prijmeni).Trim() : nazevFirmy;
            dok.Add(new XElement("vypraveni", new XAttribute("id", vypraveniId), new XAttribute("adresat", adresat),
                new XAttribute("adresa", string.Join(" ", ulice, cisDomovni, castObce, obec, psc, stat).Trim()),
                new XAttribute("zpusob", zpusobDoruceni ?? ""), new XAttribute("typ", typZaslaniDokumentu ?? ""),
                new XAttribute("doruceno", EVysledekDoruceni.nedoruceno)));
            doc.Save(_soubor);
            return true;
        }

        public bool NactiDoruceni(string idDokumentu, ref DateTime datumDoruceni, ref EVysledekDoruceni vysledek, ref string chyba)
        {
            var doc = Nacti();
            var dok = Dokument(doc, idDokumentu, ref chyba);
            if (dok == null) return false;
            var vyp = dok.Elements("vypraveni").LastOrDefault();
            if (vyp == null) { chyba = "Dokument " + idDokumentu + " nebyl vypraven."; return false; }
            vysledek = (EVysledekDoruceni)Enum.Parse(typeof(EVysledekDoruceni), (string)vyp.Attribute("doruceno"));
            var datum = (string)vyp.Attribute("datum_doruceni");
            if (!string.IsNullOrEmpty(datum)) datumDoruceni = DateTime.Parse(datum, System.Globalization.CultureInfo.InvariantCulture);
            return true;
        }
    }
}

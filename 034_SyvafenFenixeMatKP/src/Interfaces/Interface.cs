/*
 * Declares the COM-visible contracts for a tree of partnership books and for a file validator.
 * Iknihypartnerstvitype holds an array of books. Iknihapartnerstvitype gives each book its
 * identification and records. Izaznamtype gives each record its identification and an array of
 * versions. Iverzetype gives each version its place and date, both partners, their parents, notes
 * and the registrar. Many leaf values are kvalitaudajetype, a text Value carrying the flags
 * platnost and vecnost. The Add methods let a caller build the arrays one item at a time instead
 * of assigning whole arrays. IXmlValidator works only on files on disk and takes no object from
 * the tree.
 */
namespace Syvafen.Fenix.eMatKP.Interfaces
{
    using System.Xml.Serialization;
    using System.Runtime.InteropServices;

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Iverzetype
    {
        adresatype mistoUzavreniPartnerstvi
        {
            get;
            set;
        }

        kvalitaudajetype datumUzavreniPatnerstvi
        {
            get;
            set;
        }

        partner partner1
        {
            get;
            set;
        }

        /// <summary>
        /// In verzetype this element is declared nullable, so a null value is written as an empty
        /// element marked xsi:nil instead of being left out. The same holds for rodicePartnera2 and
        /// dodatecneZaznamyAOpravy.
        /// </summary>
        rodicetype rodicePartnera1
        {
            get;
            set;
        }

        partner partner2
        {
            get;
            set;
        }

        rodicetype rodicePartnera2
        {
            get;
            set;
        }

        /// <summary>
        /// In verzetype each array item is written as its own sibling zaznamyAOpravyPredPodpisem
        /// element with no wrapper, and a null array writes none.
        /// </summary>
        poznamkatype[] zaznamyAOpravyPredPodpisem
        {
            get;
            set;
        }

        /// <summary>
        /// verzetype serializes this with the XML date type, so only the day reaches the file and
        /// any time part is dropped. An unset value is DateTime.MinValue and is written as
        /// 0001-01-01.
        /// </summary>
        System.DateTime datumProvedeniZapisu
        {
            get;
            set;
        }

        matrikartype matrikar
        {
            get;
            set;
        }

        dodatecnezaznamyaopravytype[] dodatecneZaznamyAOpravy
        {
            get;
            set;
        }

        /// <summary>
        /// Kept as a string, but verzetype writes it as an XML attribute declared as integer rather
        /// than as a child element.
        /// </summary>
        string cisloVerze
        {
            get;
            set;
        }

        /// <summary>
        /// In verzetype each call allocates an array one longer, copies the old items and puts the
        /// argument last. On a null array it starts a one-item array. Three calls therefore give a
        /// three-item array in call order, and a null argument is stored as a null slot.
        /// </summary>
        void ZaznamyAOpravyPredPodpisemFielddAdd(poznamkatype poznamka);
        /// <summary>
        /// Grows dodatecneZaznamyAOpravy by the same copy-and-append scheme, adding at the end.
        /// </summary>
        void DodatecneZaznamyAOpravyFieldAdd(dodatecnezaznamyaopravytype dodatecnezaznamy);
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Izaznamidentifikacetype
    {
        string cisloSvazku
        {
            get;
            set;
        }

        string rocnik
        {
            get;
            set;
        }

        string list
        {
            get;
            set;
        }

        string poradoveCislo
        {
            get;
            set;
        }
    }


    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Izaznamtype
    {
        zaznamidentifikacetype zaznamIdentifikace
        {
            get;
            set;
        }

        /// <summary>
        /// Serialized without a wrapper element, so each version becomes a verze element directly
        /// inside the record, in array order.
        /// </summary>
        verzetype[] verze
        {
            get;
            set;
        }

        string zaznamid
        {
            get;
            set;
        }
        /// <summary>
        /// zaznamtype appends with the same copy-and-grow scheme as the Iverzetype Add methods, so
        /// each call copies all existing versions.
        /// </summary>
        void VerzeFieldAdd(verzetype verze);
        /// <summary>
        /// zaznamtype returns a fresh random GUID for false and Guid.Empty for true. Both come as
        /// 36 characters of lowercase hex digits and hyphens in the 8-4-4-4-12 layout.
        /// </summary>
        string ZaznamNewGuid(bool emptyGuid);
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Iadresatype
    {
        kvalitaudajetype celyText
        {
            get;
            set;
        }
        kvalitaudajetype obec
        {
            get;
            set;
        }
        kvalitaudajetype obvodPraha
        {
            get;
            set;
        }
        kvalitaudajetype castObce
        {
            get;
            set;
        }
        kvalitaudajetype katastralniUzemi
        {
            get;
            set;
        }
        kvalitaudajetype cisloPopisneNeboEvidencni
        {
            get;
            set;
        }
        kvalitaudajetype ulice
        {
            get;
            set;
        }
        kvalitaudajetype cisloOrientacni
        {
            get;
            set;
        }
        kvalitaudajetype okres
        {
            get;
            set;
        }
        kvalitaudajetype blizsiUrceni
        {
            get;
            set;
        }
        kvalitaudajetype stat
        {
            get;
            set;
        }
        kvalitaudajetype wgsX
        {
            get;
            set;
        }
        kvalitaudajetype wgsY
        {
            get;
            set;
        }
        string adresniMistoRuian
        {
            get;
            set;
        }
    }

    [ComVisible(true)]
    public interface IXmlValidator
    {
        /// <summary>
        /// XmlValidator reads the whole XML file against the schema and returns true only when
        /// nothing was reported. Any warning, schema error or parse exception makes it false and
        /// fills messageResult with the file path followed by one line per message. On true,
        /// messageResult is not assigned and keeps the caller's value.
        /// </summary>
        bool ValidateFileXML(string pathAndNameXML, string pathAndNameXSD, ref string messageResult);
        /// <summary>
        /// XmlValidator clears messageResult, hashes the raw file bytes and returns the digest as
        /// lowercase hex, 64 characters for SHA-256. On any exception it returns an empty string
        /// and puts the reason in messageResult.
        /// </summary>
        string ComputeSha256Checksum(string pathAndNameXML, ref string messageResult);
        /// <summary>
        /// Works like ComputeSha256Checksum but with SHA-384, giving 96 hex characters. Because raw
        /// bytes are hashed, a change of encoding, line endings or whitespace changes the result
        /// even when the XML content matches.
        /// </summary>
        string ComputeSha384Checksum(string pathAndNameXML, ref string messageResult);
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Idodatecnezaznamyaopravytype
    {
        kvalitaudajetype text
        {
            get;
            set;
        }

        System.DateTime datum
        {
            get;
            set;
        }

        matrikartype matrikar
        {
            get;
            set;
        }

        bool poznamka
        {
            get;
            set;
        }

        string poradoveCislo
        {
            get;
            set;
        }
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Iknihaidentifikacetype
    {
        string druh
        {
            get;
            set;
        }
        string nazevMatricnihoUradu
        {
            get;
            set;
        }
        string okres
        {
            get;
            set;
        }
        string vedenaPro
        {
            get;
            set;
        }
        string zujid
        {
            get;
            set;
        }
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Iknihapartnerstvitype
    {
        knihaidentifikacetype knihaIdentifikace
        {
            get;
            set;
        }
        zaznamtype[] zaznam
        {
            get;
            set;
        }
        string knihaid
        {
            get;
            set;
        }

        void ZaznamFieldAdd(zaznamtype zaznam);
        string KnihaNewGuid(bool emptyGuid);
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Ikvalitaudajetype
    {
        bool platnost
        {
            get;
            set;
        }
        bool vecnost
        {
            get;
            set;
        }
        string Value
        {
            get;
            set;
        }
    }


    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Imatrikartype
    {
        kvalitaudajetype jmenoAJmena
        {
            get;
            set;
        }
        kvalitaudajetype prijmeni
        {
            get;
            set;
        }
        kvalitaudajetype identifikacniCisloUrednika
        {
            get;
            set;
        }
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]

    public interface Ipartner
    {
        kvalitaudajetype jmenoAJmena
        {
            get;
            set;
        }
        kvalitaudajetype prijmeni
        {
            get;
            set;
        }
        kvalitaudajetype rodnePrijmeni
        {
            get;
            set;
        }
        kvalitaudajetype datumNarozeni
        {
            get;
            set;
        }
        adresatype mistoNarozeni
        {
            get;
            set;
        }
        kvalitaudajetype rodneCislo
        {
            get;
            set;
        }
        kvalitaudajetype osobniStav
        {
            get;
            set;
        }
        kvalitaudajetype statniObcanstvi
        {
            get;
            set;
        }
    }

    /// <summary>
    /// Carries the same three members as Ikvalitaudajetype plus the flag poznamka, and Iverzetype
    /// uses it for the notes made before signing.
    /// </summary>
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Ipoznamkatype
    {
        bool platnost
        {
            get;
            set;
        }
        bool vecnost
        {
            get;
            set;
        }
        string Value
        {
            get;
            set;
        }
        bool poznamka
        {
            get;
            set;
        }
    }
    
    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Iknihypartnerstvitype
    {
        knihapartnerstvitype[] knihaPartnerstvi
        {
            get;
            set;
        }
        string matricniuradid
        {
            get;
            set;
        }

        void KnihaPartnerstviFieldAdd(knihapartnerstvitype knihaPartnerstvi);
        bool SerializeToXml(string pathAndName, out string exMessage);
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]

    public interface Irodicetype
    {
        rodictype otec
        {
            get;
            set;
        }
        rodictype matka
        {
            get;
            set;
        }
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Irodictype
    {
        kvalitaudajetype jmenoAJmena
        {
            get;
            set;
        }
        kvalitaudajetype prijmeni
        {
            get;
            set;
        }
        kvalitaudajetype rodnePrijmeni
        {
            get;
            set;
        }
        kvalitaudajetype datumNarozeni
        {
            get;
            set;
        }
        adresatype mistoNarozeni
        {
            get;
            set;
        }
    }
}

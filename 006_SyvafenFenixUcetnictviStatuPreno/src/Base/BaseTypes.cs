// The namespace shared by all schema versions: the interfaces through which the business code
// reads and fills the classes of any inbox version, and the name element that Inbox51's persons
// take from it. No file of the repository held it; written from its implementers and callers.
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Base {
    using System.Xml.Serialization;

    /// <summary>An element whose content is one text value.</summary>
    public interface IValueString {
        string Value { get; set; }
    }

    public interface ITextType : IValueString {
    }

    public interface IIdentifikatorType : IValueString {
    }

    /// <summary>A natural person's name; the classes that carry it also implement IValueString.</summary>
    public interface IOsobaFyzickaJmenoType {
    }

    /// <summary>Partner identified by its ID number, its foreign code and its name (items in element order).</summary>
    public interface IPartnerIdentifikaceType {
        object[] Items { get; set; }
    }

    public interface IPartnerSubjektOsobaIdentifikaceType {
        object[] Items { get; set; }
    }

    public interface IOsobaKontaktni {
        string JmenoValue { get; set; }
        string EmailValue { get; set; }
        string TelefonValue { get; set; }
    }

    public interface IOsobaOdpovedna {
        string JmenoValue { get; set; }
        string EmailValue { get; set; }
        string TelefonValue { get; set; }
    }

    public interface IVykazHlavickaOsobaKontaktni {
        IOsobaKontaktni GetOsobaKontaktni();
        void SetOsobaKontaktni(string jmeno, string email, string telefon);
    }

    public interface IVykazHlavickaOsobaKontaktniRozpocet {
        IOsobaKontaktni GetOsobaKontaktniRozpocet();
        void SetOsobaKontaktniRozpocet(string jmeno, string email, string telefon);
    }

    public interface IVykazHlavickaOsobaOdpovedna {
        IOsobaOdpovedna GetOsobaVyplnujici();
        void SetOsobaVyplnujici(string jmeno, string email, string telefon);
        IOsobaOdpovedna GetOsobaKontrolujici();
        void SetOsobaKontrolujici(string jmeno, string email, string telefon);
    }

    /// <summary>The header of a statement: its persons and the values of its common elements.</summary>
    public interface IVykazHlavicka {
        IOsobaOdpovedna GetOsobaVyplnujici();
        void SetOsobaVyplnujici(string jmeno, string email, string telefon);
        IOsobaOdpovedna GetOsobaKontrolujici();
        void SetOsobaKontrolujici(string jmeno, string email, string telefon);
        System.DateTime DatumSestaveniValue { get; set; }
        System.DateTime DatumVykazValue { get; set; }
        string SubjektICOValue { get; set; }
        string KapitolaValue { get; set; }
        string FinancniCastkaMenaValue { get; set; }
        string FinancniCastkaRadValue { get; set; }
    }

    /// <summary>A responsible person's access data, decoded from the package that CSUIS hands out.</summary>
    public interface IZodpovednaOsoba {
        string sourceZipPath { get; set; }
        string osobniDekodovaciKod { get; set; }
        string password { get; set; }
        string passwordConfirmed { get; set; }
        string LoginDecrypted { get; }
        string PasswordDecrypted { get; }
        string Hash { get; }
        System.Collections.Generic.List<string> FilesToAddToPersonalCodesStorageZip { get; }
        bool ProcessDecode(out string errorMessage);
    }

    [System.SerializableAttribute()]
    public partial class OsobaKontaktniJmenoType : IValueString {
        [XmlTextAttribute()]
        public string Value { get; set; }
    }
}

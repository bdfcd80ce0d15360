// Conversions between the simple types of one namespace that the business layer (005) casts
// between: the element types of one schema version read as the value type of another (for example
// an amount typed FinancniCastkaType read as CenaType). Each copies the value.

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox35 {
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class StavIdType {
        public static implicit operator IdentifikatorType(StavIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class TextType {
        public static implicit operator TextType(FinancovaniNastrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(FinancovaniZdrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(MenaKodVycetType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PolozkaPAPType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(SchvalovatelJmenoType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(StavNazevType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(ZaznamFinancniText60Type x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(ZmenaTypType1 x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class VerejnaZakazkaCisloEvidencniVestnikType1 {
        public static implicit operator VerejnaZakazkaCisloEvidencniVestnikType1(VerejnaZakazkaCisloEvidencniVestnikType x) => x == null ? null : new VerejnaZakazkaCisloEvidencniVestnikType1 { Value = x.Value };
    }
    public partial class VykazKodType {
        public static implicit operator IdentifikatorType(VykazKodType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class ZaznamTypType {
        public static implicit operator IdentifikatorType(ZaznamTypType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class ZmenaTypType1 {
        public static implicit operator ZmenaTypType1(ZmenaTypType2 x) => x == null ? null : new ZmenaTypType1 { Value = x.Value };
    }
    public partial class ZmenaTypType2 {
        public static implicit operator ZmenaTypType2(ZmenaTypType1 x) => x == null ? null : new ZmenaTypType2 { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox36 {
    public partial class CenaType {
        public static implicit operator CenaType(FinancniCastkaType x) => x == null ? null : new CenaType { Value = x.Value };
        public static implicit operator CenaType(HodnotaType x) => x == null ? null : new CenaType { Value = x.Value };
    }
    public partial class DatumType {
        public static implicit operator DatumType(DatumSestaveniType x) => x == null ? null : new DatumType { Value = x.Value };
        public static implicit operator DatumType(DatumVykazType x) => x == null ? null : new DatumType { Value = x.Value };
    }
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class FinancovaniNastrojType {
        public static implicit operator TextType(FinancovaniNastrojType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class FinancovaniZdrojType {
        public static implicit operator TextType(FinancovaniZdrojType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class MenaKodVycetType {
        public static implicit operator TextType(MenaKodVycetType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class PolozkaPAPType {
        public static implicit operator IdentifikatorType(PolozkaPAPType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator TextType(PolozkaPAPType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class PolozkaPKPCast6Type {
        public static implicit operator IdentifikatorType(PolozkaPKPCast6Type x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class PolozkaVykazUcetniType {
        public static implicit operator IdentifikatorType(PolozkaVykazUcetniType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class RadekIdentifikaceType {
        public static implicit operator IdentifikatorType(RadekIdentifikaceType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class RokType {
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class StavJednoduchyType {
        public static implicit operator IdentifikatorType(StavJednoduchyType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class StavKRKType {
        public static implicit operator IdentifikatorType(StavKRKType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class StavNazevType {
        public static implicit operator TextType(StavNazevType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class VerejnaZakazkaCisloEvidencniVestnikType1 {
        public static implicit operator VerejnaZakazkaCisloEvidencniVestnikType1(VerejnaZakazkaCisloEvidencniVestnikType x) => x == null ? null : new VerejnaZakazkaCisloEvidencniVestnikType1 { Value = x.Value };
    }
    public partial class ZaznamFinancniText60Type {
        public static implicit operator TextType(ZaznamFinancniText60Type x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class ZmenaTypType1 {
        public static implicit operator TextType(ZmenaTypType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator ZmenaTypType1(ZmenaTypType2 x) => x == null ? null : new ZmenaTypType1 { Value = x.Value };
    }
    public partial class ZmenaTypType2 {
        public static implicit operator ZmenaTypType2(ZmenaTypType1 x) => x == null ? null : new ZmenaTypType2 { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox38 {
    public partial class CenaType {
        public static implicit operator CenaType(FinancniCastkaType x) => x == null ? null : new CenaType { Value = x.Value };
        public static implicit operator CenaType(HodnotaType x) => x == null ? null : new CenaType { Value = x.Value };
    }
    public partial class DatumType {
        public static implicit operator DatumType(DatumSestaveniType x) => x == null ? null : new DatumType { Value = x.Value };
        public static implicit operator DatumType(DatumVykazType x) => x == null ? null : new DatumType { Value = x.Value };
    }
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class FinancovaniNastrojType {
        public static implicit operator TextType(FinancovaniNastrojType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class FinancovaniZdrojType {
        public static implicit operator TextType(FinancovaniZdrojType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class IdentifikatorType {
        public static implicit operator IdentifikatorType(PolozkaPAPType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(PolozkaVykazUcetniType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(RadekIdentifikaceType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class MenaKodVycetType {
        public static implicit operator TextType(MenaKodVycetType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class PolozkaPAPType {
        public static implicit operator TextType(PolozkaPAPType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class RokType {
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class TypDatoveZpravyType {
        public static implicit operator KodType(TypDatoveZpravyType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class VerejnaZakazkaCisloEvidencniVestnikType1 {
        public static implicit operator VerejnaZakazkaCisloEvidencniVestnikType1(VerejnaZakazkaCisloEvidencniVestnikType x) => x == null ? null : new VerejnaZakazkaCisloEvidencniVestnikType1 { Value = x.Value };
    }
    public partial class ZaznamFinancniText60Type {
        public static implicit operator TextType(ZaznamFinancniText60Type x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class ZmenaTypType1 {
        public static implicit operator TextType(ZmenaTypType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator ZmenaTypType1(ZmenaTypType2 x) => x == null ? null : new ZmenaTypType1 { Value = x.Value };
    }
    public partial class ZmenaTypType2 {
        public static implicit operator ZmenaTypType2(ZmenaTypType1 x) => x == null ? null : new ZmenaTypType2 { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox39 {
    public partial class CenaType {
        public static implicit operator CenaType(FinancniCastkaType x) => x == null ? null : new CenaType { Value = x.Value };
        public static implicit operator CenaType(HodnotaType x) => x == null ? null : new CenaType { Value = x.Value };
    }
    public partial class DatumType {
        public static implicit operator DatumType(DatumSestaveniType x) => x == null ? null : new DatumType { Value = x.Value };
        public static implicit operator DatumType(DatumVykazType x) => x == null ? null : new DatumType { Value = x.Value };
    }
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class PolozkaPAPType {
        public static implicit operator TextType(PolozkaPAPType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class PolozkaPKPCast6Type {
        public static implicit operator IdentifikatorType(PolozkaPKPCast6Type x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class ProjektDruhType {
        public static implicit operator IdentifikatorType(ProjektDruhType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class RokType {
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class SchvalovatelJmenoType {
        public static implicit operator TextType(SchvalovatelJmenoType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class StavIdType {
        public static implicit operator IdentifikatorType(StavIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class StavNazevType {
        public static implicit operator TextType(StavNazevType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class TransactionIdType {
        public static implicit operator IdentifikatorType(TransactionIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class VerejnaZakazkaCisloEvidencniVestnikType {
        public static implicit operator VerejnaZakazkaCisloEvidencniVestnikType1(VerejnaZakazkaCisloEvidencniVestnikType x) => x == null ? null : new VerejnaZakazkaCisloEvidencniVestnikType1 { Value = x.Value };
    }
    public partial class VykazKodType {
        public static implicit operator IdentifikatorType(VykazKodType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class ZaznamTypType {
        public static implicit operator IdentifikatorType(ZaznamTypType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class ZmenaTypType1 {
        public static implicit operator TextType(ZmenaTypType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator ZmenaTypType1(ZmenaTypType2 x) => x == null ? null : new ZmenaTypType1 { Value = x.Value };
    }
    public partial class ZmenaTypType2 {
        public static implicit operator ZmenaTypType2(ZmenaTypType1 x) => x == null ? null : new ZmenaTypType2 { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox40 {
    public partial class DatumType {
        public static implicit operator DatumType(DatumSestaveniType x) => x == null ? null : new DatumType { Value = x.Value };
        public static implicit operator DatumType(DatumVykazType x) => x == null ? null : new DatumType { Value = x.Value };
    }
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class IdentifikatorType {
        public static implicit operator IdentifikatorType(PolozkaPAPType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(PolozkaPKPCast6Type x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(PolozkaVykazUcetniType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(ProjektDruhType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(RadekIdentifikaceType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(StavIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(StavJednoduchyType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(StavKRKType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(TransactionIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(VykazKodType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(ZaznamTypType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class IndikatorXmlType {
        public static implicit operator IndikatorXmlType(ZaverkaUcetniMimoradnaType x) => x == null ? null : new IndikatorXmlType { Value = System.Convert.ToBoolean(x.Value, System.Globalization.CultureInfo.InvariantCulture) };
    }
    public partial class RozhodnutiType {
        public static implicit operator KodType(RozhodnutiType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class SchvalovatelOrganType {
        public static implicit operator KodType(SchvalovatelOrganType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class TextType {
        public static implicit operator TextType(FinancovaniNastrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(FinancovaniZdrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(MenaKodVycetType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PolozkaPAPType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(SchvalovatelJmenoType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(StavNazevType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(ZpravaNazevType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class TypDatoveZpravyType {
        public static implicit operator KodType(TypDatoveZpravyType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class VerejnaZakazkaCisloEvidencniVestnikType1 {
        public static implicit operator VerejnaZakazkaCisloEvidencniVestnikType1(VerejnaZakazkaCisloEvidencniVestnikType x) => x == null ? null : new VerejnaZakazkaCisloEvidencniVestnikType1 { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox41 {
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class FinancovaniNastrojType {
        public static implicit operator TextType(FinancovaniNastrojType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class FinancovaniZdrojType {
        public static implicit operator TextType(FinancovaniZdrojType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class PolozkaPAPType {
        public static implicit operator TextType(PolozkaPAPType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class ProjektDruhType {
        public static implicit operator IdentifikatorType(ProjektDruhType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class RadekIdentifikaceType {
        public static implicit operator IdentifikatorType(RadekIdentifikaceType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class RokType {
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class StavJednoduchyType {
        public static implicit operator IdentifikatorType(StavJednoduchyType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class StavKRKType {
        public static implicit operator IdentifikatorType(StavKRKType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class StavNazevType {
        public static implicit operator TextType(StavNazevType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class TransactionIdType {
        public static implicit operator IdentifikatorType(TransactionIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class VerejnaZakazkaCisloEvidencniVestnikType1 {
        public static implicit operator VerejnaZakazkaCisloEvidencniVestnikType1(VerejnaZakazkaCisloEvidencniVestnikType x) => x == null ? null : new VerejnaZakazkaCisloEvidencniVestnikType1 { Value = x.Value };
    }
    public partial class VykazKodType {
        public static implicit operator IdentifikatorType(VykazKodType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class ZaznamFinancniText60Type {
        public static implicit operator TextType(ZaznamFinancniText60Type x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class ZmenaTypType1 {
        public static implicit operator TextType(ZmenaTypType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator ZmenaTypType1(ZmenaTypType2 x) => x == null ? null : new ZmenaTypType1 { Value = x.Value };
    }
    public partial class ZmenaTypType2 {
        public static implicit operator ZmenaTypType2(ZmenaTypType1 x) => x == null ? null : new ZmenaTypType2 { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43 {
    public partial class DatumType {
        public static implicit operator DatumType(DatumSestaveniType x) => x == null ? null : new DatumType { Value = x.Value };
        public static implicit operator DatumType(DatumVykazType x) => x == null ? null : new DatumType { Value = x.Value };
    }
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class KodType {
        public static implicit operator KodType(RozhodnutiType x) => x == null ? null : new KodType { Value = x.Value };
        public static implicit operator KodType(SchvalovatelOrganType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class PolozkaPAPType {
        public static implicit operator TextType(PolozkaPAPType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class PolozkaPKPCast6Type {
        public static implicit operator IdentifikatorType(PolozkaPKPCast6Type x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class ProjektDruhType {
        public static implicit operator IdentifikatorType(ProjektDruhType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class RadekIdentifikaceType {
        public static implicit operator IdentifikatorType(RadekIdentifikaceType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class RokType {
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class SchvalovatelJmenoType {
        public static implicit operator TextType(SchvalovatelJmenoType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class StavIdType {
        public static implicit operator IdentifikatorType(StavIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class StavJednoduchyType {
        public static implicit operator IdentifikatorType(StavJednoduchyType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class StavKRKType {
        public static implicit operator IdentifikatorType(StavKRKType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class StavNazevType {
        public static implicit operator TextType(StavNazevType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class VerejnaZakazkaCisloEvidencniVestnikType {
        public static implicit operator VerejnaZakazkaCisloEvidencniVestnikType1(VerejnaZakazkaCisloEvidencniVestnikType x) => x == null ? null : new VerejnaZakazkaCisloEvidencniVestnikType1 { Value = x.Value };
    }
    public partial class ZaznamTypType {
        public static implicit operator IdentifikatorType(ZaznamTypType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class ZmenaTypType1 {
        public static implicit operator TextType(ZmenaTypType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator ZmenaTypType1(ZmenaTypType2 x) => x == null ? null : new ZmenaTypType1 { Value = x.Value };
    }
    public partial class ZmenaTypType2 {
        public static implicit operator ZmenaTypType2(ZmenaTypType1 x) => x == null ? null : new ZmenaTypType2 { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox46 {
    public partial class CenaType {
        public static implicit operator CenaType(FinancniCastkaType x) => x == null ? null : new CenaType { Value = x.Value };
        public static implicit operator CenaType(HodnotaType x) => x == null ? null : new CenaType { Value = x.Value };
    }
    public partial class DatumType {
        public static implicit operator DatumType(DatumSestaveniType x) => x == null ? null : new DatumType { Value = x.Value };
        public static implicit operator DatumType(DatumVykazType x) => x == null ? null : new DatumType { Value = x.Value };
    }
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class FinancovaniNastrojType {
        public static implicit operator TextType(FinancovaniNastrojType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class FinancovaniZdrojType {
        public static implicit operator TextType(FinancovaniZdrojType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class IdentifikatorType {
        public static implicit operator IdentifikatorType(PolozkaPAPType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(PolozkaVykazUcetniType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(RadekIdentifikaceType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(StavIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(ZaznamTypType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class MenaKodVycetType {
        public static implicit operator TextType(MenaKodVycetType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class PolozkaPAPType {
        public static implicit operator TextType(PolozkaPAPType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class RokType {
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class RozhodnutiType {
        public static implicit operator KodType(RozhodnutiType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class SchvalovatelJmenoType {
        public static implicit operator TextType(SchvalovatelJmenoType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class SchvalovatelOrganType {
        public static implicit operator KodType(SchvalovatelOrganType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class StavNazevType {
        public static implicit operator TextType(StavNazevType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class TypDatoveZpravyType {
        public static implicit operator KodType(TypDatoveZpravyType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class ZaznamFinancniText60Type {
        public static implicit operator TextType(ZaznamFinancniText60Type x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class ZmenaTypType1 {
        public static implicit operator TextType(ZmenaTypType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator ZmenaTypType1(ZmenaTypType2 x) => x == null ? null : new ZmenaTypType1 { Value = x.Value };
    }
    public partial class ZmenaTypType2 {
        public static implicit operator ZmenaTypType2(ZmenaTypType1 x) => x == null ? null : new ZmenaTypType2 { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox49 {
    public partial class DatumType {
        public static implicit operator DatumType(DatumSestaveniType x) => x == null ? null : new DatumType { Value = x.Value };
        public static implicit operator DatumType(DatumVykazType x) => x == null ? null : new DatumType { Value = x.Value };
    }
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class IdentifikatorType {
        public static implicit operator IdentifikatorType(PolozkaPKPCast6Type x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(PolozkaVykazUcetniType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(ProjektDruhType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(RadekIdentifikaceType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(StavIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(TransactionIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(UverZapujckaNFVVycetType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(VykazKodType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(ZaznamTypType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class KodType {
        public static implicit operator KodType(TypDatoveZpravyType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class TextType {
        public static implicit operator TextType(FinancovaniNastrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(FinancovaniZdrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(MenaKodVycetType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(StavNazevType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(UrokSazbaType x) => x == null ? null : new TextType { Value = System.Convert.ToString(x.Value, System.Globalization.CultureInfo.InvariantCulture) };
        public static implicit operator TextType(ZpravaNazevType x) => x == null ? null : new TextType { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox50 {
    public partial class CenaType {
        public static implicit operator CenaType(FinancniCastkaType x) => x == null ? null : new CenaType { Value = x.Value };
        public static implicit operator CenaType(HodnotaType x) => x == null ? null : new CenaType { Value = x.Value };
    }
    public partial class DatumType {
        public static implicit operator DatumType(DatumSestaveniType x) => x == null ? null : new DatumType { Value = x.Value };
        public static implicit operator DatumType(DatumVykazType x) => x == null ? null : new DatumType { Value = x.Value };
    }
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class KodType {
        public static implicit operator KodType(RozhodnutiType x) => x == null ? null : new KodType { Value = x.Value };
        public static implicit operator KodType(SchvalovatelOrganType x) => x == null ? null : new KodType { Value = x.Value };
        public static implicit operator KodType(TypDatoveZpravyType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class TextType {
        public static implicit operator TextType(FinancovaniNastrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(FinancovaniZdrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(MenaKodVycetType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(StavNazevType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(UrokSazbaType x) => x == null ? null : new TextType { Value = System.Convert.ToString(x.Value, System.Globalization.CultureInfo.InvariantCulture) };
        public static implicit operator TextType(ZpravaNazevType x) => x == null ? null : new TextType { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox51 {
    public partial class CenaType {
        public static implicit operator CenaType(FinancniCastkaType x) => x == null ? null : new CenaType { Value = x.Value };
        public static implicit operator CenaType(HodnotaType x) => x == null ? null : new CenaType { Value = x.Value };
    }
    public partial class DatumType {
        public static implicit operator DatumType(DatumSestaveniType x) => x == null ? null : new DatumType { Value = x.Value };
        public static implicit operator DatumType(DatumVykazType x) => x == null ? null : new DatumType { Value = x.Value };
    }
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class PolozkaPAPType {
        public static implicit operator IdentifikatorType(PolozkaPAPType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class PolozkaPKPCast6Type {
        public static implicit operator IdentifikatorType(PolozkaPKPCast6Type x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class PolozkaVykazUcetniType {
        public static implicit operator IdentifikatorType(PolozkaVykazUcetniType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class StavJednoduchyType {
        public static implicit operator IdentifikatorType(StavJednoduchyType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class StavKRKType {
        public static implicit operator IdentifikatorType(StavKRKType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class TextType {
        public static implicit operator TextType(FinancovaniNastrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(FinancovaniZdrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(MenaKodVycetType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PolozkaPAPType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(StavNazevType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(UdalostMimoradnaType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(UrokSazbaType x) => x == null ? null : new TextType { Value = System.Convert.ToString(x.Value, System.Globalization.CultureInfo.InvariantCulture) };
        public static implicit operator TextType(ZaznamFinancniText60Type x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(ZmenaTypType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(ZpravaNazevType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class TypDatoveZpravyType {
        public static implicit operator KodType(TypDatoveZpravyType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class UverZapujckaNFVVycetType {
        public static implicit operator IdentifikatorType(UverZapujckaNFVVycetType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class VerejnaZakazkaCisloEvidencniVestnikType1 {
        public static implicit operator VerejnaZakazkaCisloEvidencniVestnikType1(VerejnaZakazkaCisloEvidencniVestnikType x) => x == null ? null : new VerejnaZakazkaCisloEvidencniVestnikType1 { Value = x.Value };
    }
    public partial class ZmenaTypType1 {
        public static implicit operator ZmenaTypType1(ZmenaTypType2 x) => x == null ? null : new ZmenaTypType1 { Value = x.Value };
    }
    public partial class ZmenaTypType2 {
        public static implicit operator ZmenaTypType2(ZmenaTypType1 x) => x == null ? null : new ZmenaTypType2 { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    public partial class CenaType {
        public static implicit operator CenaType(FinancniCastkaType x) => x == null ? null : new CenaType { Value = x.Value };
    }
    public partial class DatumType {
        public static implicit operator DatumType(DatumSestaveniType x) => x == null ? null : new DatumType { Value = x.Value };
        public static implicit operator DatumType(DatumVykazType x) => x == null ? null : new DatumType { Value = x.Value };
    }
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class IdentifikatorType {
        public static implicit operator IdentifikatorType(ProjektDruhType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(RadekIdentifikaceType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(RuceniZpusobVycetType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(TransactionIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(UverZapujckaNFVVycetType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(VykazKodType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class KodType {
        public static implicit operator KodType(RozhodnutiType x) => x == null ? null : new KodType { Value = x.Value };
        public static implicit operator KodType(SchvalovatelOrganType x) => x == null ? null : new KodType { Value = x.Value };
        public static implicit operator KodType(TypDatoveZpravyType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class TextType {
        public static implicit operator TextType(FinancovaniNastrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(FinancovaniZdrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(MenaKodVycetType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PolozkaPAPType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(StavNazevType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(UrokSazbaType x) => x == null ? null : new TextType { Value = System.Convert.ToString(x.Value, System.Globalization.CultureInfo.InvariantCulture) };
        public static implicit operator TextType(ZaznamFinancniText60Type x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(ZmenaTypType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(ZpravaNazevType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class VerejnaZakazkaCisloEvidencniVestnikType1 {
        public static implicit operator VerejnaZakazkaCisloEvidencniVestnikType1(VerejnaZakazkaCisloEvidencniVestnikType x) => x == null ? null : new VerejnaZakazkaCisloEvidencniVestnikType1 { Value = x.Value };
    }
    public partial class ZmenaTypType1 {
        public static implicit operator ZmenaTypType1(ZmenaTypType2 x) => x == null ? null : new ZmenaTypType1 { Value = x.Value };
    }
    public partial class ZmenaTypType2 {
        public static implicit operator ZmenaTypType2(ZmenaTypType1 x) => x == null ? null : new ZmenaTypType2 { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox53v2 {
    public partial class IdentifikatorType {
        public static implicit operator IdentifikatorType(StavKRKType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox54 {
    public partial class CenaType {
        public static implicit operator CenaType(FinancniCastkaType x) => x == null ? null : new CenaType { Value = x.Value };
        public static implicit operator CenaType(HodnotaType x) => x == null ? null : new CenaType { Value = x.Value };
    }
    public partial class DatumType {
        public static implicit operator DatumType(DatumSestaveniType x) => x == null ? null : new DatumType { Value = x.Value };
        public static implicit operator DatumType(DatumVykazType x) => x == null ? null : new DatumType { Value = x.Value };
    }
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class IndikatorXmlType {
        public static implicit operator IndikatorXmlType(ZaverkaUcetniMimoradnaType x) => x == null ? null : new IndikatorXmlType { Value = System.Convert.ToBoolean(x.Value, System.Globalization.CultureInfo.InvariantCulture) };
    }
    public partial class RadekIdentifikaceType {
        public static implicit operator IdentifikatorType(RadekIdentifikaceType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class RuceniZpusobVycetType {
        public static implicit operator IdentifikatorType(RuceniZpusobVycetType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class StavIdType {
        public static implicit operator IdentifikatorType(StavIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class TextType {
        public static implicit operator TextType(FinancovaniNastrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(FinancovaniZdrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(MenaKodVycetType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PolozkaPAPType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(StavNazevType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(UdalostMimoradnaType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(UrokSazbaType x) => x == null ? null : new TextType { Value = System.Convert.ToString(x.Value, System.Globalization.CultureInfo.InvariantCulture) };
        public static implicit operator TextType(ZaznamFinancniText60Type x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(ZmenaTypType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(ZpravaNazevType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class TransactionIdType {
        public static implicit operator IdentifikatorType(TransactionIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class TypDatoveZpravyType {
        public static implicit operator KodType(TypDatoveZpravyType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class UverZapujckaNFVVycetType {
        public static implicit operator IdentifikatorType(UverZapujckaNFVVycetType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class VerejnaZakazkaCisloEvidencniVestnikType1 {
        public static implicit operator VerejnaZakazkaCisloEvidencniVestnikType1(VerejnaZakazkaCisloEvidencniVestnikType x) => x == null ? null : new VerejnaZakazkaCisloEvidencniVestnikType1 { Value = x.Value };
    }
    public partial class VykazKodType {
        public static implicit operator IdentifikatorType(VykazKodType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class ZaznamTypType {
        public static implicit operator IdentifikatorType(ZaznamTypType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class ZmenaTypType1 {
        public static implicit operator ZmenaTypType1(ZmenaTypType2 x) => x == null ? null : new ZmenaTypType1 { Value = x.Value };
    }
    public partial class ZmenaTypType2 {
        public static implicit operator ZmenaTypType2(ZmenaTypType1 x) => x == null ? null : new ZmenaTypType2 { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox56 {
    public partial class CenaType {
        public static implicit operator CenaType(FinancniCastkaType x) => x == null ? null : new CenaType { Value = x.Value };
        public static implicit operator CenaType(HodnotaType x) => x == null ? null : new CenaType { Value = x.Value };
    }
    public partial class DatumType {
        public static implicit operator DatumType(DatumSestaveniType x) => x == null ? null : new DatumType { Value = x.Value };
        public static implicit operator DatumType(DatumVykazType x) => x == null ? null : new DatumType { Value = x.Value };
    }
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class RozhodnutiType {
        public static implicit operator KodType(RozhodnutiType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class SchvalovatelOrganType {
        public static implicit operator KodType(SchvalovatelOrganType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class TextType {
        public static implicit operator TextType(FinancovaniNastrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(FinancovaniZdrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(MenaKodVycetType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PolozkaPAPType x) => x == null ? null : new TextType { Value = System.Convert.ToString(x.Value, System.Globalization.CultureInfo.InvariantCulture) };
        public static implicit operator TextType(PopisTextType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(SchvalovatelJmenoType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(UdalostMimoradnaType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(UrokSazbaType x) => x == null ? null : new TextType { Value = System.Convert.ToString(x.Value, System.Globalization.CultureInfo.InvariantCulture) };
        public static implicit operator TextType(ZaznamFinancniText60Type x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(ZmenaTypType1 x) => x == null ? null : new TextType { Value = System.Convert.ToString(x.Value, System.Globalization.CultureInfo.InvariantCulture) };
        public static implicit operator TextType(ZpravaNazevType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class TypDatoveZpravyType {
        public static implicit operator KodType(TypDatoveZpravyType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class VerejnaZakazkaCisloEvidencniVestnikType1 {
        public static implicit operator VerejnaZakazkaCisloEvidencniVestnikType1(VerejnaZakazkaCisloEvidencniVestnikType x) => x == null ? null : new VerejnaZakazkaCisloEvidencniVestnikType1 { Value = x.Value };
    }
    public partial class ZmenaTypType1 {
        public static implicit operator ZmenaTypType1(ZmenaTypType2 x) => x == null ? null : new ZmenaTypType1 { Value = x.Value };
    }
    public partial class ZmenaTypType2 {
        public static implicit operator ZmenaTypType2(ZmenaTypType1 x) => x == null ? null : new ZmenaTypType2 { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2 {
    public partial class DatumSestaveniType {
        public static implicit operator DatumType(DatumSestaveniType x) => x == null ? null : new DatumType { Value = x.Value };
    }
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class IdentifikatorType {
        public static implicit operator IdentifikatorType(PolozkaPKPCast6Type x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(PolozkaVykazUcetniType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(ProjektDruhType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(RadekIdentifikaceType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(RuceniZpusobVycetType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(StavIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(StavJednoduchyType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(StavKRKType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(TransactionIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(UverZapujckaNFVVycetType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(VykazKodType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class RozhodnutiType {
        public static implicit operator KodType(RozhodnutiType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class SchvalovatelOrganType {
        public static implicit operator KodType(SchvalovatelOrganType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class TextType {
        public static implicit operator TextType(FinancovaniNastrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(FinancovaniZdrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(MenaKodVycetType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(SchvalovatelJmenoType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(UdalostMimoradnaType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(UrokSazbaType x) => x == null ? null : new TextType { Value = System.Convert.ToString(x.Value, System.Globalization.CultureInfo.InvariantCulture) };
        public static implicit operator TextType(ZaznamFinancniText60Type x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class TypDatoveZpravyType {
        public static implicit operator KodType(TypDatoveZpravyType x) => x == null ? null : new KodType { Value = x.Value };
    }
}

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon {
    public partial class CenaType {
        public static implicit operator CenaType(FinancniCastkaType x) => x == null ? null : new CenaType { Value = x.Value };
        public static implicit operator CenaType(HodnotaType x) => x == null ? null : new CenaType { Value = x.Value };
    }
    public partial class DatumType {
        public static implicit operator DatumType(DatumSestaveniType x) => x == null ? null : new DatumType { Value = x.Value };
        public static implicit operator DatumType(DatumVykazType x) => x == null ? null : new DatumType { Value = x.Value };
    }
    public partial class DokumentObsahType {
        public static implicit operator DokumentObsahType(DokumentObsahType1 x) => x == null ? null : new DokumentObsahType { Value = x.Value };
    }
    public partial class IdentifikatorType {
        public static implicit operator IdentifikatorType(PolozkaPAPType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(PolozkaPKPCast6Type x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(PolozkaVykazUcetniType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(ProjektDruhType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(RadekIdentifikaceType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(RuceniZpusobVycetType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(StavIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(StavJednoduchyType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(StavKRKType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(TransactionIdType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(UverZapujckaNFVVycetType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(VykazKodType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
        public static implicit operator IdentifikatorType(ZaznamTypType x) => x == null ? null : new IdentifikatorType { Value = x.Value };
    }
    public partial class RozhodnutiType {
        public static implicit operator KodType(RozhodnutiType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class SchvalovatelOrganType {
        public static implicit operator KodType(SchvalovatelOrganType x) => x == null ? null : new KodType { Value = x.Value };
    }
    public partial class TextType {
        public static implicit operator TextType(FinancovaniNastrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(FinancovaniZdrojType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(MenaKodVycetType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PolozkaPAPType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(PopisTextType1 x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(RokType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(SchvalovatelJmenoType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(StavNazevType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(UdalostMimoradnaType x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(UrokSazbaType x) => x == null ? null : new TextType { Value = System.Convert.ToString(x.Value, System.Globalization.CultureInfo.InvariantCulture) };
        public static implicit operator TextType(ZaznamFinancniText60Type x) => x == null ? null : new TextType { Value = x.Value };
        public static implicit operator TextType(ZpravaNazevType x) => x == null ? null : new TextType { Value = x.Value };
    }
    public partial class TypDatoveZpravyType {
        public static implicit operator KodType(TypDatoveZpravyType x) => x == null ? null : new KodType { Value = x.Value };
    }
}

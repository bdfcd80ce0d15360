// Types of the CSUIS schemas that the classes of this namespace use and that no file of the
// repository held (the xsd files are not in it). Written from their callers: classes with the
// members that the code calls, and the enumerations of the attributes with their "Specified" flags.
#pragma warning disable 1591

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox31 {

    [System.SerializableAttribute()]
    public partial class AktivaPodminenaDlouhodobaOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class AktivaPodminenaKratkodobaOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class Cast8RadekPlnyTypeRadek {
    }

    [System.SerializableAttribute()]
    public partial class FinancniCastkaType {
        [System.Xml.Serialization.XmlTextAttribute()]
        public decimal Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class IdentifikatorType : Base.IValueString {
        [System.Xml.Serialization.XmlTextAttribute()]
        public string Value { get; set; }
    }

    [System.SerializableAttribute()]
    public partial class MajetekHmotnyDlouhodobyDrobnyJinyType {
    }

    [System.SerializableAttribute()]
    public partial class MajetekJednotkaUcetniSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class MajetekNehmotnyDlouhodobyDrobnyJinyType {
    }

    [System.SerializableAttribute()]
    public partial class MajetekOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class PasivaPodminenaDlouhodobaOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class PasivaPodminenaKratkodobaOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class PasivaSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyDlouhodobePodmineneTransferyOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyDlouhodobePodmineneTransferyPredfinancovaniType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyDlouhodobePodmineneTransferyZahraniciType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyDlouhodobeVztahProstredkyEUType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyKratkodobePodmineneTransferyOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyKratkodobePodmineneTransferyPredfinancovaniType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyKratkodobePodmineneTransferyZahraniciType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyKratkodobeVztahProstredkyEUType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDalsiSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeDaneSdileneType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeRizeniType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeSmlouvyJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeSmlouvyProdejMajetekDlouhodobyType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeUzivaniMajetkuJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeUzivaniMajetkuUplatneType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeUzivaniMajetkuVypujckaType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneDlouhodobeZdrojeJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeDaneSdileneType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeRizeniType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeSmlouvyJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeSmlouvyProdejMajetekDlouhodobyType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeUzivaniMajetkuJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeUzivaniMajetkuUplatneType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeUzivaniMajetkuVypujckaType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneKratkodobeZdrojeJineType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyPodmineneUzivaniMajetkuJineSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyVyrazeneType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyZavazkyDlouhodobePodmineneTransferySoucetType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyZavazkyKratkodobeTransferySoucetType {
    }

    [System.SerializableAttribute()]
    public partial class PohledavkyZavazkyOdepsaneSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class UcetVyrovnavaciSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class UcetVyrovnavaciUctyPodrozvahoveType {
    }

    [System.SerializableAttribute()]
    public partial class UhradyPohledavekPodmineneDlouhodobeType {
    }

    [System.SerializableAttribute()]
    public partial class UhradyPohledavekPodmineneKratkodobeType {
    }

    [System.SerializableAttribute()]
    public partial class VynosyUmisteniFinancniPrevodNezivotniPojisteniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyDlouhodobePodmineneTransferyOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyDlouhodobePodmineneTransferyPredfinancovaniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyDlouhodobePodmineneTransferyZahraniciType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyKratkodobePodmineneTransferyOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyKratkodobePodmineneTransferyPredfinancovaniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyKratkodobePodmineneTransferyZahraniciType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDalsiSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeGaranceJednorazoveType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeGaranceOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeLeasingType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeMajetekCiziDuvodyJineType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeMajetekCiziJineType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeMajetekCiziPredpisyPravniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeMajetekCiziVypujckaType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobePredpisyPravniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeRizeniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeSmlouvyJineType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeSmlouvyPorizeniMajetekDlouhodobyType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeZahraniciType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneDlouhodobeZajisteniPoskytnutaType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeGaranceJednorazoveType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeGaranceOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeLeasingType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeMajetekCiziDuvodyJineType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeMajetekCiziJineType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeMajetekCiziPredpisyPravniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeMajetekCiziSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeMajetekCiziVypujckaType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobePredpisyPravniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeRizeniType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeSmlouvyJineType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeSmlouvyPorizeniMajetekDlouhodobyType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeZahraniciType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyPodmineneKratkodobeZajisteniPoskytnutaType {
    }

    [System.SerializableAttribute()]
    public partial class ZavazkyVyrazeneType {
    }

    [System.SerializableAttribute()]
    public partial class danPrijemType {
    }

    [System.SerializableAttribute()]
    public partial class daneOstatniNeuvedeneType {
    }

    [System.SerializableAttribute()]
    public partial class dluhopisySmenitelneType {
    }

    [System.SerializableAttribute()]
    public partial class dluhyDanoveType {
    }

    [System.SerializableAttribute()]
    public partial class dluhyZabezpeceniSocialniType {
    }

    [System.SerializableAttribute()]
    public partial class fondyJineOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class fondyKapitaloveOstatniFondMajetkuType {
    }

    [System.SerializableAttribute()]
    public partial class fondyKapitaloveOstatniFondPrevenceType {
    }

    [System.SerializableAttribute()]
    public partial class fondyKapitaloveOstatniFondProvozniType {
    }

    [System.SerializableAttribute()]
    public partial class fondyKapitaloveOstatniFondReprodukceType {
    }

    [System.SerializableAttribute()]
    public partial class fondyKapitaloveOstatniFondSocialniType {
    }

    [System.SerializableAttribute()]
    public partial class fondyKapitaloveOstatniFondUhradaPrevenceType {
    }

    [System.SerializableAttribute()]
    public partial class fondyKapitaloveOstatniFondUhradaProstredkyZamestnavateleType {
    }

    [System.SerializableAttribute()]
    public partial class fondyKapitaloveOstatniFondUhradaZprostredkovaniType {
    }

    [System.SerializableAttribute()]
    public partial class fondyKapitaloveOstatniJineType {
    }

    [System.SerializableAttribute()]
    public partial class fondyKapitaloveOstatniSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class fondyPojisteniZdravotniVerejneRezervniType {
    }

    [System.SerializableAttribute()]
    public partial class fondyPojisteniZdravotniVerejneSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class fondyPojisteniZdravotniVerejneZakladniType {
    }

    [System.SerializableAttribute()]
    public partial class fondyZiskOstatniSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class jmeniZakladniType {
    }

    [System.SerializableAttribute()]
    public partial class kapitalVlastniSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyMimoradneType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyPlneniPojistnaHrubaType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyPlneniPojistnaOcistenaType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyPlneniPojistnaType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyPlneniPojistnaZajistovateleType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyProvozniCisteProvizePodilyType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyProvozniCisteRezieSpravniType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyProvozniCisteSmlouvyType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyProvozniCisteType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyProvozniCisteZmenaStavuType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyRezervaZmenyStavuPojistnaPlneniHrubaType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyRezervaZmenyStavuPojistnaPlneniType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyRezervaZmenyStavuPojistnaPlneniZajistovatelType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyTechnickeOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyUmisteniFinancniRealizaceType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyUmisteniFinancniSpravaType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyUmisteniFinancniType {
    }

    [System.SerializableAttribute()]
    public partial class nakladyUmisteniFinancniZmenaHodnotyType {
    }

    [System.SerializableAttribute()]
    public partial class pasivaOstatniSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class pohledavkyOdepsaneOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class pohledavkyOdepsanePojistneDluzneType {
    }

    [System.SerializableAttribute()]
    public partial class pohledavkyOdepsaneSankcePojisteniZdravotniVerejneType {
    }

    [System.SerializableAttribute()]
    public partial class pojistneHrubePredepsaneType {
    }

    [System.SerializableAttribute()]
    public partial class pojistnePostoupeneType {
    }

    [System.SerializableAttribute()]
    public partial class pojistneZaslouzeneOcisteneType {
    }

    [System.SerializableAttribute()]
    public partial class premieType {
    }

    [System.SerializableAttribute()]
    public partial class rezervySoucetType {
    }

    [System.SerializableAttribute()]
    public partial class rozdilyOcenovaciType {
    }

    [System.SerializableAttribute()]
    public partial class rozliseniCasoveSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class ucetTechnickyMezisoucetType {
    }

    [System.SerializableAttribute()]
    public partial class veriteleSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class vydajeObdobiPristiType {
    }

    [System.SerializableAttribute()]
    public partial class vynosyInvesticeOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class vynosyMimoradneType {
    }

    [System.SerializableAttribute()]
    public partial class vynosyObdobiPristiType {
    }

    [System.SerializableAttribute()]
    public partial class vynosyOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class vynosyPodilyZvlastniUvedeniOsobyOvladaneType {
    }

    [System.SerializableAttribute()]
    public partial class vynosyPozemkyStavbyType {
    }

    [System.SerializableAttribute()]
    public partial class vynosyTechnickeOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class vynosyUmisteniFinancniPrevodType {
    }

    [System.SerializableAttribute()]
    public partial class vynosyUmisteniFinancniRealizaceType {
    }

    [System.SerializableAttribute()]
    public partial class vynosyUmisteniFinancniType {
    }

    [System.SerializableAttribute()]
    public partial class vynosyUmisteniFinancniZmenaHodnotyType {
    }

    [System.SerializableAttribute()]
    public partial class vynosyUmisteniOstatniZvlastniUvedeniOsobyOvladaneType {
    }

    [System.SerializableAttribute()]
    public partial class vysledekHospodareniObdobiBezneUcetniType {
    }

    [System.SerializableAttribute()]
    public partial class vysledekHospodareniObdobiMinuleType {
    }

    [System.SerializableAttribute()]
    public partial class vysledekHospodareniObdobiUcetniType {
    }

    [System.SerializableAttribute()]
    public partial class vysledekHospodareniPoZdaneniType {
    }

    [System.SerializableAttribute()]
    public partial class zavazkyCennePapiryDluhoveType {
    }

    [System.SerializableAttribute()]
    public partial class zavazkyInstituceFinancniType {
    }

    [System.SerializableAttribute()]
    public partial class zavazkyOstatniSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class zavazkyOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class zavazkyPojisteniZdravotniVerejneFondZajistovaciType {
    }

    [System.SerializableAttribute()]
    public partial class zavazkyPojisteniZdravotniVerejneOstatniType {
    }

    [System.SerializableAttribute()]
    public partial class zavazkyPojisteniZdravotniVerejnePlatciType {
    }

    [System.SerializableAttribute()]
    public partial class zavazkyPojisteniZdravotniVerejnePolozkyDohadnePasivniType {
    }

    [System.SerializableAttribute()]
    public partial class zavazkyPojisteniZdravotniVerejnePoskytovateleType {
    }

    [System.SerializableAttribute()]
    public partial class zavazkyPojisteniZdravotniVerejnePrerozdeleniType {
    }

    [System.SerializableAttribute()]
    public partial class zavazkyPojisteniZdravotniVerejneSmlouvyMezinarodniType {
    }

    [System.SerializableAttribute()]
    public partial class zavazkyPojisteniZdravotniVerejneSoucetType {
    }

    [System.SerializableAttribute()]
    public partial class zdrojPodilyOsobyOvladaneType {
    }

    [System.SerializableAttribute()]
    public partial class zmenaStavuHrubeVyseRezervyType {
    }

    [System.SerializableAttribute()]
    public partial class zmenaStavuRezervaVyrovnavaciType {
    }

    [System.SerializableAttribute()]
    public partial class zmenaStavuRezervyZajistovateleType {
    }

    [System.SerializableAttribute()]
    public partial class zmenyStavuRezervyOstatniTechnickeOcisteneType {
    }

}

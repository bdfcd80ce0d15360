// Stand-in for the vendor's ASOL.FenixAvaConnector.Contracts.FenixEnums (not served): the enumerations 053 uses,
// with the members it names.
using System.ComponentModel;

namespace ASOL.FenixAvaConnector.Contracts.FenixEnums
{
    public enum EnUloha
    {
        NONE = 0, Jine, Ucetnictvi, Rozpocet, Banka, Pokladna, FaktVydane, DosleFaktury, KnihaDoslychFaktur,
        KnihaDoslychDokladu, SchvalovaniFaktur, Schvalovani, Objednavky, ObjednavkyDodav, Pohledavky, PohledavkyPoplatky,
        Majetek, DrobnyMajetek, DrobnyMajetekSpotrebniMaterial, Material, MaterialZasoby, Sklad, Sklady, Matrika,
        VidimaceLegalizace, VykaznictvisDotaceFKSP, Vykazy, AVA_ProcesOdchoziEM, AVA_ProcesOdchoziFS,
        AVA_ProcesOstatniHumanResource, AVA_ProcesOstatniTemis, AVA_ProcesPrichoziDisWorkflow, AVA_ProcesPrichoziELSTER
    }
    public enum EnStatus { OK = 0, ERROR = 1, Storno = 2 }
    public enum EnFenixSubejktTyp
    {
        Undefined = 0, Firma, Clovek, Ciz, CizíČlověk, FYZ, Obec, OsobaFyzicka, OsobaPravnicka, OsobaZPopisem, OvmPracoviste, PDO,
        PohDluznik, ProOvm, ProPo, UradObvznania
    }
    public enum EnFenixZdrojTyp { Zadny = 0, Aplikace, EmailInBox, Ess_Accounting, Kiosek, Ostatni, TypProcesDokument }
    public enum EnAdresaVypraveni
    {
        Po = 0, Poštovní, DS, DatovaSchranka, DatovaZpravaDoDoruceni, DoruccovaciAdresa, Dorucovaci, EAdresa, Email, EmailDoPrijeti,
        OsobniDorucenka, PoustatNaVychoziAdresu, PoustatNaVychoziTrvalouAdresu, PoustetNaVychoziDatovouSchranku,
        PoustetNaVychoziEmail, QT, Trvala, TrvalaAdresa, ZpusobVypraveniDo, ZpusobVypraveniDs, ZpusobVypraveniEl, ZpusobVypraveniPo
    }
    public enum EnAdresaVypraveniText { Add }
    public enum EnPraceSeSpisem
    {
        [Description("Nezadáno")] Nezadano = 0,
        [Description("Bez spisu")] BezSpisu = 1,
        [Description("Vložit do spisu")] VlozitDoSpisu = 2,
        [Description("Založit spis")] ZalozitSpis = 3
    }
    public enum EnDruhPriloh
    {
        [Description("Elektronický")] ELEKTRONICKY = 0,
        [Description("Listinný")] LISTOVNY = 1,
        [Description("Tisknutelný")] Printable = 2,
        [Description("Eos")] Eos = 3
    }
    public enum EnSubjektTyp { Undefined = 0, Firma, Clovek }
    public enum EnDokladTyp { Out = 0, Email, AVA_ProcesOdchoziHumanResource, AVA_ProcesPrichoziDisWorkflow, AVA_ProcesOstatniTemis }
    public enum EStav { Vse = 0, Otevreny, Uzavreny }
    public enum ETypZaznamu { Vse = 0, Dokument, Spis }
    public enum EnESSDrzeni { Out = 0, Spravce, Spisovnik, NevyrizujeSpisovka }
    public enum EnEssDokumentSmer { Out = 0, Prichozi }
    public enum EnESSZasilkaSmer { Out = 0, In }
    public enum EnEssForma { Elektronicka = 0, Listinna }
    public enum sStavSpisu { NEZNAMA = 0, Valid }
    public enum sStavDokumentu { Nov = 0, Nový, Valid }
    public enum sStavZasilky { Valid = 0 }
    public enum EnFenixDokumentStav { Novy = 0, NovaVazba, PrijmutoESS }
    public enum EnFenixTypAdresy { Postovni = 0, Osobni, Email, DS }
}

namespace Syvafen.Fenix.eMatKU.Interfaces
{
    // Default COM interfaces of the classes (ComDefaultInterface): each one lists the public members
    // of its class, which the host reaches through it.

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Iadresatype
    {
        kvalitaudajetype celyText { get; set; }
        kvalitaudajetype obec { get; set; }
        kvalitaudajetype obvodPraha { get; set; }
        kvalitaudajetype castObce { get; set; }
        kvalitaudajetype katastralniUzemi { get; set; }
        kvalitaudajetype cisloPopisneNeboEvidencni { get; set; }
        kvalitaudajetype ulice { get; set; }
        kvalitaudajetype cisloOrientacni { get; set; }
        kvalitaudajetype okres { get; set; }
        kvalitaudajetype blizsiUrceni { get; set; }
        kvalitaudajetype stat { get; set; }
        kvalitaudajetype wgsX { get; set; }
        kvalitaudajetype wgsY { get; set; }
        string adresniMistoRuian { get; set; }
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Idodatecnezaznamyaopravytype
    {
        kvalitaudajetype text { get; set; }
        System.DateTime datum { get; set; }
        matrikartype matrikar { get; set; }
        bool poznamka { get; set; }
        string poradoveCislo { get; set; }
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Iknihaidentifikacetype
    {
        string druh { get; set; }
        string nazevMatricnihoUradu { get; set; }
        string okres { get; set; }
        string vedenaPro { get; set; }
        string zujid { get; set; }
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Iknihaumrtitype
    {
        knihaidentifikacetype knihaIdentifikace { get; set; }
        zaznamtype[] zaznam { get; set; }
        string knihaid { get; set; }
        string KnihaNewGuid(bool emptyGuid);
        void ZaznamFieldAdd(zaznamtype zaznam);
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Iknihyumrtitype
    {
        knihaumrtitype[] knihaUmrti { get; set; }
        string matricniuradid { get; set; }
        void KnihaUmrtiFieldAdd(knihaumrtitype knihaUmrti);
        bool SerializeToXml(string pathAndName, out string exMessage);
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Ikvalitaudajetype
    {
        bool platnost { get; set; }
        bool vecnost { get; set; }
        string Value { get; set; }
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Imatrikartype
    {
        kvalitaudajetype jmenoAJmena { get; set; }
        kvalitaudajetype prijmeni { get; set; }
        kvalitaudajetype identifikacniCisloUrednika { get; set; }
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Ipoznamkatype
    {
        bool platnost { get; set; }
        bool vecnost { get; set; }
        string Value { get; set; }
        bool poznamka { get; set; }
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Iverzetype
    {
        adresatype mistoUmrti { get; set; }
        kvalitaudajetype datumUmrti { get; set; }
        zemrelytype zemrely { get; set; }
        zijicimanzelnebopartnertype zijiciManzelNeboPartner { get; set; }
        poznamkatype[] zaznamyAOpravyPredPodpisem { get; set; }
        System.DateTime datumProvedeniZapisu { get; set; }
        matrikartype matrikar { get; set; }
        dodatecnezaznamyaopravytype[] dodatecneZaznamyAOpravy { get; set; }
        string cisloVerze { get; set; }
        void ZaznamyAOpravyPredPodpisemFielddAdd(poznamkatype poznamka);
        void DodatecneZaznamyAOpravyFieldAdd(dodatecnezaznamyaopravytype dodatecnezaznamy);
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Izaznamidentifikacetype
    {
        string cisloSvazku { get; set; }
        string rocnik { get; set; }
        string list { get; set; }
        string poradoveCislo { get; set; }
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Izaznamtype
    {
        zaznamidentifikacetype zaznamIdentifikace { get; set; }
        verzetype[] verze { get; set; }
        string zaznamid { get; set; }
        void VerzeFieldAdd(verzetype verze);
        string ZaznamNewGuid(bool emptyGuid);
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Izemrelytype
    {
        kvalitaudajetype jmenoAJmena { get; set; }
        kvalitaudajetype prijmeni { get; set; }
        kvalitaudajetype rodnePrijmeni { get; set; }
        kvalitaudajetype datumNarozeni { get; set; }
        adresatype mistoNarozeni { get; set; }
        kvalitaudajetype osobniStav { get; set; }
        kvalitaudajetype rodneCislo { get; set; }
        kvalitaudajetype pohlavi { get; set; }
        kvalitaudajetype statniObcanstvi { get; set; }
        adresatype mistoTrvalehoPobytu { get; set; }
    }

    [System.Runtime.InteropServices.ComVisibleAttribute(true)]
    public interface Izijicimanzelnebopartnertype
    {
        kvalitaudajetype jmenoAJmena { get; set; }
        kvalitaudajetype prijmeni { get; set; }
        kvalitaudajetype rodnePrijmeni { get; set; }
        kvalitaudajetype rodneCislo { get; set; }
    }
}

namespace Syvafen.Fenix.Spol
{
    /// <summary>
    /// Cooperating applications. The callers were written against several versions of this enum, so
    /// one application carries all of its names under one number: the receivables server
    /// (CPohServer reports ServerCom, CUniServer looks it up as Fenix) is the Fenix POH application.
    /// </summary>
    public enum enTypAplikace
    {
        enTypAplikace_fenix_POH = 1,
        Fenix = enTypAplikace_fenix_POH,
        ServerCom = enTypAplikace_fenix_POH,
        tapFenix = enTypAplikace_fenix_POH,
        EvidencePohledavek = enTypAplikace_fenix_POH,
        enTypAplikace_geovap_POH = 2,
        tapGeoVap = enTypAplikace_geovap_POH,
        enTypAplikace_fenix_BAN = 3,
        enTypAplikace_Uctarna_Fenix = 4,
        VymerPredpisu = 5,
    }

    /// <summary>Kind of object a charge identifier points at inside its application.</summary>
    public enum enTypObj
    {
        enTypObj_pohledavka = 1,
        tobPohledavka = enTypObj_pohledavka,
        enTypObj_ocPlatba = 2,
        tobPredpis = enTypObj_ocPlatba,
        PredpisBezVazby = 3,
    }

    /// <summary>An application that CUniServer can cooperate with.</summary>
    public interface IAplikace
    {
        enTypAplikace TypAplikace();
        IAplikace DatKlon();
    }
}

// Code lists that files of this part use and no file declares. The permission codes are the function
// codes passed to Session.JeOpravnenProFunkci; the history states are the values of column stav_hist.
namespace Syvafen.IDM
{
    /// <summary>
    /// Kódy funkcí IDM, pro které se ověřuje oprávnění správce.
    /// </summary>
    public enum enFunkceSystemu
    {
        IDM_INTERNI_ROLE_S = 501,
        KLIENTSKA_OPRAVNENI_S = 502
    }

    /// <summary>
    /// Kódy funkcí správy uživatelů Fenix .NET.
    /// </summary>
    public static class enOpravneniSub
    {
        public const int uzivateleEditaceLupa = 601;
    }

    /// <summary>
    /// Kódy funkcí správy aplikací Fenix .NET.
    /// </summary>
    public static class enFunkce
    {
        public const int SprApli = 602;
    }

    public static class Fenix2
    {
        /// <summary>
        /// Kódy funkcí subjektů Fenix .NET.
        /// </summary>
        public static class FenixFunkce
        {
            public const int Subjekt2_AdresarKop_EditA = 603;
        }
    }

    /// <summary>
    /// Stav historizace záznamu (sloupec stav_hist).
    /// </summary>
    public enum enStavHistorizace : short
    {
        Platny = 0,
        Historie = 1
    }

    /// <summary>
    /// Stav historizace uživatele (sloupec stav_hist).
    /// </summary>
    public enum enUsrStavHist : short
    {
        iah_stav_Actual = enStavHistorizace.Platny
    }

    /// <summary>
    /// Akce nad záznamem (sloupec izm).
    /// </summary>
    public enum enDBAction
    {
        NovyZaznam = 1,
        ZmenaZaznamu = 2,
        SmazZaznam = 3
    }
}

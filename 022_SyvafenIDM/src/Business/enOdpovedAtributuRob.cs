namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Výčet atributů odpovědi, který se před dotazem zapíše do AutorizacniToken.VycetAtributu:
    /// jen IČO (bit enOpravneniROS.Ico), nebo všechny atributy (všechny bity).
    /// </summary>
    public enum enOdpovedAtributuRob
    {
        ICO = enOpravneniROS.Ico,
        VSE = -1,
    }
}

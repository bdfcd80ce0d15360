namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Typ adresy.
    /// </summary>
    public enum enTypAdresy
    {
        trvala,
        dorucovaci,
    }
}

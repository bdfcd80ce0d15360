namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using Models;

    /// <summary>
    /// Reprezentuje strukturu pro nastavení, které ESSS nastaví v Integrátoru (eSSL)
    /// </summary>
    public class DefineceNastaveniESSS : Models.NastaveniAplikace{
    }
}

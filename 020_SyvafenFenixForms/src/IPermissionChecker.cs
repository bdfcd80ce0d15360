namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// Rozhraní pro ověření bezpečnosti.
    /// </summary>
    public interface IPermissionChecker
    {
        /// <summary>
        /// Ověří, zdali je povolen přístup.
        /// </summary>
        /// <returns>Vrací true, pokud je přístup povolen, jinak false.</returns>
        bool IsPermitted();
        /// <summary>
        /// Název události.
        /// </summary>
        string PermissionName { get;}
    }
}

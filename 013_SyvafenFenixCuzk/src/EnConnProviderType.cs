namespace Syvafen.Fenix.Cuzk
{
    /// <summary>
    /// Typ připojení k databázi.
    /// </summary>
    public enum EnConnProviderType
    {
        /// <summary>
        /// Zero means no provider chosen; MsSql and Oracle follow as 1 and 2.
        /// </summary>
        Undefined = 0,
        MsSql,
        Oracle
    }
}

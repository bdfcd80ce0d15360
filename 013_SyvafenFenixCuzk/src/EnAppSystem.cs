namespace Syvafen.Fenix.Cuzk
{
    /// <summary>
    /// Typ hlavního aplikačního Fenixu
    /// </summary>
    public enum EnAppSystem
    {
        /// <summary>
        /// Values are fixed at 1 and 2, so zero is never a valid system.
        /// </summary>
        FxI = 1,
        FxII = 2
    }
}

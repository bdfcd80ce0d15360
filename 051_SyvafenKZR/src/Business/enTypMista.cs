namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Typ místa.
    /// </summary>
    public enum enTypMista
    {
        narozeni,
        umrti,
    }
}

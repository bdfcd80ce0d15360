using Syvafen.IDM.Business;

namespace Syvafen.KZR.Connector
{
    /// <summary>
    /// Service.RobCtiPodleUdaju.cs reads the token's attribute mask (<c>AutorizacniToken.VycetAtributu</c>, an int bit mask of
    /// <see cref="enOpravneniROB"/>) with <c>HasFlag</c>, as the token itself does.
    /// </summary>
    internal static class VycetAtributu
    {
        internal static bool HasFlag(this int vycetAtributu, enOpravneniROB opravneni)
        {
            return ((enOpravneniROB)vycetAtributu).HasFlag(opravneni);
        }
    }
}

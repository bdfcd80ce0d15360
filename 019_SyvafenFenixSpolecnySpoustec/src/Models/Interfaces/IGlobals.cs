namespace Syvafen.Fenix.SpolecnySpoustec.Models.Interfaces
{
    /// <summary>
    /// Session data of the launcher that the modules and windows share.
    /// </summary>
    public interface IGlobals
    {
    }
}

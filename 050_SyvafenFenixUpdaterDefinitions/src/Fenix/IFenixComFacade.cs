using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Updater.Definitions.Fenix
{
    /// <summary>
    /// Com interface presenting functionalities of updater definitiona
    /// for fenix product.
    /// </summary>
    [ComVisible(true), GuidAttribute("DD499AED-1EDE-40EB-B3C7-F0950D44801B")]
    public interface IFenixComFacade
    {
        /// <summary>
        /// Returns the installation report or rethrows the error after logging it.
        /// </summary>
        string CreateReport();
    }
}

using System.Runtime.InteropServices;
using Syvafen.Fenix.Pohl.Business;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    /// <summary>
    /// One group of report options that a client can order and configure.
    /// </summary>
    public interface IReportOptionGroup
    {
        /// <summary>
        /// Nova strana
        /// </summary>
        [ComVisible(true)]
        bool NewPage { get; set; }

        /// <summary>
        /// Nazev seznamu ekonomickych polozek
        /// </summary>
        [ComVisible(true)]
        string ListCaption { get; set; }

        /// <summary>
        /// Vypocet hodnoty
        /// </summary>
        [ComVisible(true)]
        EnReportOptionGroupKey Key { get; set; }
    }
}

using System;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    /// <summary>
    /// Nese info o puvodni predepsane castce a typu predpisu
    /// </summary>
    /// <version>1.0.0</version>
    public interface IPohlPodrozvahaPredpis
    {
        /// <summary>
        /// Identifikátor této třídy
        /// </summary>
        [ComVisible(true)]
        Int32 Id { get; set; }

        /// <summary>
        /// Datum
        /// </summary>
        [ComVisible(true)]
        DateTime dat_spl { get; set; }

        /// <summary>
        /// This amount is a double, unlike the Currency-marshalled decimals in IOcplat, so it is
        /// subject to binary floating-point rounding.
        /// </summary>
        [ComVisible(true)]
        double PredepsanaCastka { get; set; }

        [ComVisible(true)]
        string text { get; set; }

        /// <summary>
        /// typ_ocplat is plain text, while IOcplat marks its own TypOcplat explicitly as a BStr.
        /// </summary>
        [ComVisible(true)]
        string typ_ocplat { get; set; }

        [ComVisible(true)]
        DateTime dat_vytvor { get; set; }

        [ComVisible(true)]
        string login_uziv { get; set; }
    }
}

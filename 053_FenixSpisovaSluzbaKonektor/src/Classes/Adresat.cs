/*
 * Holds an organization's integer identifier together with its subject type, as a plain settable
 * data carrier.
 */
using ASOL.FenixAvaConnector.Contracts.FenixEnums;

namespace Fenix.SpisovaSluzba.Konektor.Classes
{
    /// <summary>
    /// Neither property is validated; a new instance holds zero and the enum's zero value.
    /// </summary>
    public class Adresat
    {
        /// <summary>
        /// Porizovatel
        /// </summary>
        public int Organizace { get; set; }
           
        /// <summary>
        /// Porizovatel
        /// </summary>
        public EnFenixSubejktTyp OrganizaceTyp { get; set; }
    }
}

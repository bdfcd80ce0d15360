using System.Runtime.Serialization;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Třída pro výstupy z webové služby na informaci aplikací na IdA FENIX1 (AIS2).
    /// </summary>
    [DataContract()]
    public class Fenix1AplikaceInfo
    {
        /// <summary>
        /// Identifikátor záznamu FENIX1
        /// </summary>
        [DataMember()]
        public int Id { get; set; }

        /// <summary>
        /// Název záznamu FENIX1
        /// </summary>
        [DataMember()]
        public string Nazev { get; set; }

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public Fenix1AplikaceInfo()
        { 
        }
    }
}

using System.Runtime.Serialization;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Třída pro výstupy z webové služby na získaní loginového jména na základě Id uživatele z IdA FENIX1 (AIS2).
    /// </summary>
    [DataContract()]
    public class Fenix1LoginUzivatel
    {
        /// <summary>
        /// Identifikátor záznamu FENIX1
        /// </summary>
        [DataMember()]
        public int IdUzivatel { get; set; }

        /// <summary>
        /// Login uživatele
        /// </summary>
        [DataMember()]
        public string loginUzivatel { get; set; }

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public Fenix1LoginUzivatel()
        { 
        }
    }
}

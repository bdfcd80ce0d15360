using System.Runtime.Serialization;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Třída pro výstupy z webové služby na informaci o rolích aplikace na IdA FENIX1 (AIS2).
    /// </summary>
    [DataContract()]
    public class Fenix1RoleAplikace
    {
        /// <summary>
        /// Identifikátor záznamu FENIX1
        /// </summary>
        [DataMember()]
        public int IdAplikace { get; set; }

        /// <summary>
        /// Identifikátor role FNENIX1
        /// </summary>
        [DataMember()]
        public int IdRole { get; set; }

        /// <summary>
        /// Název role FNENIX1
        /// </summary>
        [DataMember()]
        public string NazevRole { get; set; }

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public Fenix1RoleAplikace()
        { 
        }
    }
}

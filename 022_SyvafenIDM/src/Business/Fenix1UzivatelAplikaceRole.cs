using System.Runtime.Serialization;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Třída pro výstupy z webové služby na informaci o rolích aplikace na IdA FENIX1 (AIS2).
    /// FENIX 1.5.2018:
    /// IdAplikace = id zapojeni
    /// IdRole = id role zapojeni
    /// </summary>
    [DataContract()]
    public class Fenix1UzivatelAplikaceRole
    {
        /// <summary>
        /// Identifikátor zapojení
        /// </summary>
        [DataMember()]
        public int IdAplikace { get; set; }

        /// <summary>
        /// Identifikátor role zapojení
        /// </summary>
        [DataMember()]
        public int IdRole { get; set; }

        /// <summary>
        /// Konstruktor.
        /// </summary>
        public Fenix1UzivatelAplikaceRole()
        { 
        }
    }
}

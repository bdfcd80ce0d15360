using System.Runtime.Serialization;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Třída pro filtraci v nevrácení celého registru ulic
    /// </summary>
    [DataContract]
    public class RnUliceFiltr
    {
        /// <summary>
        /// Kód ulice
        /// </summary>
        [DataMember]
        public int? KodUlice { get; set; }
        /// <summary>
        /// Název ulice
        /// </summary>
        [DataMember]
        public string Ulice { get; set; }
        /// <summary>
        /// Kód okresu
        /// </summary>
        [DataMember]
        public int? KodOkresu { get; set; }
        /// <summary>
        /// Název okresu
        /// </summary>
        [DataMember]
        public string Okres { get; set; }
        /// <summary>
        /// Kód obce
        /// </summary>
        [DataMember]
        public int? KodObce { get; set; }
        /// <summary>
        /// Název obce
        /// </summary>
        [DataMember]
        public string Obec { get; set; }
    }
}

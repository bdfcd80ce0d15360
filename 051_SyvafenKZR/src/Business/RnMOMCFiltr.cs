using System.Runtime.Serialization;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Filtr pro filtraci MOMC
    /// </summary>
    [DataContract]
    public class RnMOMCFiltr
    {
        /// <summary>
        /// kód městské části
        /// </summary>
        [DataMember]
        public int? KodMOMC { get; set; }

        /// <summary>
        /// název městské části
        /// </summary>
        [DataMember]
        public string MOMC { get; set; }

        /// <summary>
        /// kód okresu
        /// </summary>
        [DataMember]
        public int? KodOkresu { get; set; }

        /// <summary>
        /// název okresu
        /// </summary>
        [DataMember]
        public string Okres { get; set; }

        /// <summary>
        /// kód obce
        /// </summary>
        [DataMember]
        public int? KodObce { get; set; }

        /// <summary>
        /// název obce
        /// </summary>
        [DataMember]
        public string Obec { get; set; }
    }
}

/*
 * Carries the optional code and exact name that RnOkresSeznam filters districts by; a null member
 * adds no condition.
 */
using System.Runtime.Serialization;

namespace Syvafen.KZR.Business
{
    [DataContract]
    public class RnOkresFiltr
    {
        /// <summary>Kod okresu</summary>
        [DataMember]
        public int? KodOkresu { get; set; }
        /// <summary>Nazev okresu</summary>
        [DataMember]
        public string Okres { get; set; }
    }
}

/*
 * Holds optional search criteria, a business name and a nullable Ico, as a serializable data
 * contract.
 */
namespace Syvafen.KZR.Business
{
    [System.Runtime.Serialization.DataContract]
    public class RosOsobaFiltr
    {
        [System.Runtime.Serialization.DataMember]
        public string ObchodniNazev { get; set; }

        [System.Runtime.Serialization.DataMember]
        public int? Ico { get; set; }
    }
}

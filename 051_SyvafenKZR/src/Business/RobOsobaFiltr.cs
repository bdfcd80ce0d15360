/*
 * Search criteria for persons, marked for data-contract serialization; nullable dates, document
 * kind and certificate number, like null strings, let a caller leave a criterion unset.
 */
using System;
using System.Runtime.Serialization;

namespace Syvafen.KZR.Business
{
	/// <summary>
	/// Filtr pro vyhledávání v ROB
	/// </summary>
	[DataContract]
	public class RobOsobaFiltr
	{
		[DataMember]
		public string Jmeno { get; set; }
		[DataMember]
		public string Prijmeni { get; set; }
		[DataMember]
		public string Idds { get; set; }
		[DataMember]
		public DateTime? DatumNarozeni { get; set; }
		[DataMember]
		public DateTime? DatumUmrti { get; set; }
		[DataMember]
		public enDruhDokladu? DruhDokladu { get; set; }
		[DataMember]
		public string CisloDokladu { get; set; }
		[DataMember]
		public string RodnePrijmeni { get; set; }
        [DataMember]
        public long? CertifikatCislo { get; set; }
        [DataMember]
        public string CertifikatVydavatel { get; set; }
	}
}

using System;
using System.Runtime.Serialization;

namespace Syvafen.KZR.Business
{
	/// <summary>
	/// Implementace tøídy RnCastObceFiltr
	/// </summary>
	#region datacontract

	[DataContract]
	#endregion datacontract

	public class RnCastObceFiltr
	{
		#region properties

		/// <summary>
		/// Filtr pro èast obce kod
		/// </summary>
		#region datamember

		[DataMember]
		#endregion datamember

		public int? KodCastObce { get; set; }

		/// <summary>
		/// Filtr pro èást obce - title
		/// </summary>
		#region datamember
		[DataMember]
		#endregion datamember

		public String CastObce { get; set; }

		/// <summary>
		/// Filtr pro Okres kod
		/// </summary>
		#region datamember
		[DataMember]
		#endregion datamember

		public int? KodOkresu { get; set; }

		/// <summary>
		/// Filtr pro Okres - title
		/// </summary>
		#region datamember
		[DataMember]
		#endregion datamember

		public String Okres { get; set; }

		/// <summary>
		/// Filtr pro Obec kod
		/// </summary>
		#region datamember
		[DataMember]
		#endregion datamember

		public int? KodObce { get; set; }


		/// <summary>
		/// Filtr pro Obec - title
		/// </summary>
		#region datamember
		[DataMember]
		#endregion datamember

		public String Obec { get; set; }

		#endregion properties
	}
}

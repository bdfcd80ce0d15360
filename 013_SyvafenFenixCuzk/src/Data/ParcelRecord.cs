/*
 * Holds one parcel row as mutable public fields with no checks; the many long Id fields are plain
 * numbers, not object references, and read 0 when unset.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class ParcelRecord
	{
		public int IdParc = 0;
		public string ParType = ConstantsFxI.DefaultString;
		/// <summary>
		/// This is spelled Idiskn here but IdIskn in the other records.
		/// </summary>
		public long Idiskn = 0;
		public int Katuze = 0;
		public short NumberTypeCode = 0;
		public int Kcispar = 0;
		public short Podpar = 0;
		public short CountryCode = 0;
		public int CadastralAreaPartCode = 0;
		public short PartCode = 0;
		public long Maplis = 0;
		public string DefinitionPoint = ConstantsFxI.DefaultString;
		public string Identbod = ConstantsFxI.DefaultString;
		/// <summary>
		/// This is a short, narrower than the int LandTypeRecord.Kod; a value such as 40000 needs a
		/// cast and would not keep its value.
		/// </summary>
		public short LandTypeCode = 0;
		public int AreaDeterminationCode = 0;
		public short CountryTypeCode = 0;
		public short AreaDeterminationMethod = 0;
		public int Vymera = 0;
		public decimal CenaNem = 0;
		public decimal CenaPrac = 0;
		public string DatumVzniku = ConstantsFxI.DefaultString;
		public string DatumZaniku = ConstantsFxI.DefaultString;
		public long ParcelDetailId = 0;
		public long StructureId = 0;
		public long ParcelRefId = 0;
		public long BuildingRefId = 0;
		public string Soucasti = ConstantsFxI.DefaultString;
		public short StatusCode = 0;
		public short ProcessCode = 0;
		public long IdRizeniVzniku = 0;
		public long IdRizeniZaniku = 0;
		public long SheetId = 0;
		public string IdentPs = ConstantsFxI.DefaultString;
	}
}

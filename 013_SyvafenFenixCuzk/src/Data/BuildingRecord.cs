/*
 * Holds one building row as mutable public fields with no checks or behaviour.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class BuildingRecord
	{
		public int IdBudo =0;
		public long IdIskn=0;
		public string DatumVzniku = ConstantsFxI.DefaultString;
		public string DatumZaniku = ConstantsFxI.DefaultString;
		public short Sd = 0;
		public short Pk = 0;
		public long IdRizeniVzniku = 0;
		public long IdRizeniZaniku = 0;
		/// <summary>
		/// This is a short, while BuildingTypeRecord.Kod is an int, so copying a code across needs
		/// an explicit cast and values above 32767 do not fit.
		/// </summary>
		public short BuildingTypeCode = 0;
		public int CastObceKod = 0;
		public int Cisdom = 0;
		public decimal CenaNem = 0;
		public decimal CenaPrac = 0;
		public int BuildingUseCode = 0;
		public string DocasnaStavba = ConstantsFxI.DefaultString;
		public long IdTel = 0;
		public string JeSoucasti = ConstantsFxI.DefaultString;
		public long IdPs = 0;
	}
}

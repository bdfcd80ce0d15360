/*
 * Holds one row as public fields; KatuzeKod shares its name and int type with CMKatuze.KatuzeKod.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class StructureRecord
	{
		public int IdTele = 0;
		public long IdIskn = 0;
		public string DatumVzniku = ConstantsFxI.DefaultString;
		public string DatumZaniku = ConstantsFxI.DefaultString;
		public short Sd = 0;
		public short Pk = 0;
		public long IdRizeniVzniku = 0;
		public long IdRizeniZaniku = 0;
		public int KatuzeKod = 0;
		public int CisloTel = 0;
	}
}

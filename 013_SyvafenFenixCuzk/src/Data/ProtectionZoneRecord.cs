/*
 * Holds one row as public fields with no logic.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class ProtectionZoneRecord
	{
		public int ProtectionZoneId = 0;
		public long IdIskn = 0;
		public short Sd = 0;
		public short Pk = 0;
		public long IdRizeniVzniku = 0;
		public long IdRizeniZaniku = 0;
		public short ZpochrKod = 0;
		public string DatumVzniku = ConstantsFxI.DefaultString;
		public string DatumZaniku = ConstantsFxI.DefaultString;
		/// <summary>
		/// IdPar, IdBud, UnitId and IdPs are longs that read 0 when unset, and nothing here
		/// requires exactly one of them to be set.
		/// </summary>
		public long IdPar = 0;
		public long IdBud = 0;
		public long UnitId = 0;
		public long IdPs = 0;

	}
}

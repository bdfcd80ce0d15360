/*
 * Holds one row as mutable public fields with no checks; numbers start at 0 and strings at
 * ConstantsFxI.DefaultString.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class OwnershipRecord
	{
		public int IdVlas = 0;
		public long IdIskn = 0;
		public string DatumVzniku = ConstantsFxI.DefaultString;
		public string DatumZaniku = ConstantsFxI.DefaultString;
		public short Sd = 0;
		public short Pk = 0;
		public long IdRizeniVzniku = 0;
		public long IdRizeniZaniku = 0;
		public long IdTel = 0;
		public long PodilCitatel = 0;
		public long PodilJmenovatel = 0;
		/// <summary>
		/// This is a string, unlike the long Id fields around it.
		/// </summary>
		public string IdOpsub = ConstantsFxI.DefaultString;
		/// <summary>
		/// This is a string here but an int in RightTypeRecord, so matching the two needs a
		/// conversion.
		/// </summary>
		public string RightTypeCode = ConstantsFxI.DefaultString;
		public long IdRizeniVzniku2 = 0;
		public string CreationDate2 = ConstantsFxI.DefaultString;
		public long IdPar = 0;
		public long IdBud = 0;
		public long IdJed = 0;
		public long IdPs = 0;
	}
}

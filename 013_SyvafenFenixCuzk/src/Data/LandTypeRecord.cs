/*
 * Holds one row as public fields with no logic.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class LandTypeRecord
	{
		public int IdDrpo = 0;
		/// <summary>
		/// This is an int, wider than the short ParcelRecord.LandTypeCode, so a code above 32767
		/// would not fit there.
		/// </summary>
		public int Kod = 0;
		public string Nazev = ConstantsFxI.DefaultString;
		public string Zkratka = ConstantsFxI.DefaultString;
		public string ZemedelskaKultura = ConstantsFxI.DefaultString;
		public string PlatnostOd = ConstantsFxI.DefaultString;
		public string PlatnostDo = ConstantsFxI.DefaultString;
		public long LandTypeKind = 0;
		public string StavebniParcela = ConstantsFxI.DefaultString;
	}
}

/*
 * Holds one row as public fields with no logic; its int Kod is wider than the short
 * BuildingRecord.BuildingTypeCode.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class BuildingTypeRecord
	{
		public int IdTypb = 0;
		public int Kod = 0;
		public string Nazev = ConstantsFxI.DefaultString;
		public string PlatnostOd = ConstantsFxI.DefaultString;
		public string PlatnostDo = ConstantsFxI.DefaultString;
		public string ZadaniCD = ConstantsFxI.DefaultString;
		public string Zkratka = ConstantsFxI.DefaultString;
	}
}

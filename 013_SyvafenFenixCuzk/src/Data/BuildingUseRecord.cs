/*
 * Holds one row as public fields with no logic; Kod is an int, the same type as
 * BuildingRecord.BuildingUseCode.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class BuildingUseRecord
	{
		public int BuildingUseId = 0;
		public int Kod = 0;
		public string Nazev =ConstantsFxI.DefaultString;
		public string Zkratka = ConstantsFxI.DefaultString;
		public string PlatnostOd = ConstantsFxI.DefaultString;
		public string PlatnostDo = ConstantsFxI.DefaultString;
	}
}

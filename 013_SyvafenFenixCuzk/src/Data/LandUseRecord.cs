/*
 * Holds one row as public fields; LandUseKind is a long while Kod is an int, and both start at 0.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class LandUseRecord
	{
		public int LandUseId = 0;
		public int Kod = 0;
		public string Nazev = ConstantsFxI.DefaultString;
		public string Zkratka = ConstantsFxI.DefaultString;
		public string PlatnostOd = ConstantsFxI.DefaultString;
		public string PlatnostDo = ConstantsFxI.DefaultString;
		public long LandUseKind = 0;
	}
}

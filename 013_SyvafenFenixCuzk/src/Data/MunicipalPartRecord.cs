/*
 * Holds one row as public fields; KodObce is an int, the same type as CMObce.ObecKod.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class MunicipalPartRecord
	{
		public int IdCobc = 0;
		public int Kod = 0;
		public string Nazev = ConstantsFxI.DefaultString;
		public string PlatnostOd = ConstantsFxI.DefaultString;
		public string PlatnostDo = ConstantsFxI.DefaultString;
		public int KodObce = 0;
	}
}

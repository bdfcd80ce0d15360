/*
 * Holds one row as public fields; OkresKod has the same name and int type as CMOkresy.OkresKod.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class CMObce
	{
		public int IdObce = 0;
		public int ObecKod = 0;
		public string NazevObec = ConstantsFxI.DefaultString;
		public string PlatnostOd = ConstantsFxI.DefaultString;
		public string PlatnostDo = ConstantsFxI.DefaultString;
		public int OkresKod = 0;
	}
}

/*
 * Holds one row as public fields with no logic; numbers start at 0 and strings at
 * ConstantsFxI.DefaultString.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class ZdpazeCode
	{
		public int ZdpazeId = 0;
		public int Kod = 0;
		public string Nazev = ConstantsFxI.DefaultString;
		public string Zkratka = ConstantsFxI.DefaultString;
		public string PlatnostOd = ConstantsFxI.DefaultString;
		public string PlatnostDo = ConstantsFxI.DefaultString;
	}
}

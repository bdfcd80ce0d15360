/*
 * Holds one row as public fields; unset numbers read 0 and unset strings read
 * ConstantsFxI.DefaultString.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class CMUcel
	{
		public int IdUcel = 0;
		public int Kod = 0;
		public string Nazev = ConstantsFxI.DefaultString;
		public string PlatnostOd = ConstantsFxI.DefaultString;
		public string PlatnostDo = ConstantsFxI.DefaultString;
	}
}

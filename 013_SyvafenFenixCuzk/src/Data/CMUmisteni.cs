/*
 * Holds one row as public fields; its three strings get no format check and start at
 * ConstantsFxI.DefaultString.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class CMUmisteni
	{
		public int IdUmisteni = 0;
		public string DatumCas = ConstantsFxI.DefaultString;
		public string User = ConstantsFxI.DefaultString;
		public string Umisteni = ConstantsFxI.DefaultString;
	}
}

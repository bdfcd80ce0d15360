/*
 * Holds one row as public fields with no logic; KatuzeKod and ObecKod are ints, like
 * StructureRecord.KatuzeKod and CMObce.ObecKod.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class CMKatuze
	{
		public int IdKata = 0;
		public int KatuzeKod = 0;
		public int ObecKod = 0;
		public string Nazev = ConstantsFxI.DefaultString;
		public int Cislo = 0;
		public int CiselnaRada = 0;
		public string PlatnostOd = ConstantsFxI.DefaultString;
		public string PlatnostDo = ConstantsFxI.DefaultString;
	}
}

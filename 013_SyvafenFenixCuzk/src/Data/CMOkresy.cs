/*
 * Holds one row as public fields with no logic.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class CMOkresy
	{
		public int Id = 0;
		public int OkresKod = 0;
		/// <summary>
		/// This is a short, like NutsRegionCode below, so both are limited to -32768 through 32767,
		/// while Nuts4 is held as a string.
		/// </summary>
		public short RegionCode = 0;
		public short NutsRegionCode = 0;
		public string Nazev = ConstantsFxI.DefaultString;
		public string PlatnostOd = ConstantsFxI.DefaultString;
		public string PlatnostDo = ConstantsFxI.DefaultString;
		public string Nuts4 = ConstantsFxI.DefaultString;
	}
}

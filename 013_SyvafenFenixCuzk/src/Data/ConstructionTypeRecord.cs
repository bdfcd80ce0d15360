/*
 * Holds one row as public fields with no logic.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class ConstructionTypeRecord
	{
		public int ConstructionTypeId = 0;
		public int Kod = 0;
		public string Nazev = ConstantsFxI.DefaultString;
		public short Nemochr = 0;
		public string PlatnostOd = ConstantsFxI.DefaultString;
		public string PlatnostDo = ConstantsFxI.DefaultString;
		/// <summary>
		/// Pozemek, Budova, Unit and PravoStavby are strings with no checked set of values, and
		/// each starts at ConstantsFxI.DefaultString.
		/// </summary>
		public string Pozemek = ConstantsFxI.DefaultString;
		public string Budova = ConstantsFxI.DefaultString;
		public string Unit = ConstantsFxI.DefaultString;
		public string PravoStavby = ConstantsFxI.DefaultString;
	}
}

/*
 * Holds one row as public fields with no logic; apart from RightTypeId, RightTypeCode and
 * OwnershipRelation, every field is a string starting at ConstantsFxI.DefaultString.
 */
using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
	public class RightTypeRecord
	{
		public int RightTypeId = 0;
		/// <summary>
		/// This is an int, while OwnershipRecord.RightTypeCode is a string, so pairing them
		/// requires converting one side.
		/// </summary>
		public int RightTypeCode = 0;
		public string Code = ConstantsFxI.DefaultString;
		public string Nazev = ConstantsFxI.DefaultString;
		public string Vlastnictvi = ConstantsFxI.DefaultString;
		public string ForPerson = ConstantsFxI.DefaultString;
		public string ProNemovitost = ConstantsFxI.DefaultString;
		public string KNemovitosti = ConstantsFxI.DefaultString;
		public short OwnershipRelation = 0;
		public string PlatnostOd = ConstantsFxI.DefaultString;
		public string PlatnostDo = ConstantsFxI.DefaultString;
		public string Sekce = ConstantsFxI.DefaultString;
		public string ToPerson = ConstantsFxI.DefaultString;
		public string PodilVeritele = ConstantsFxI.DefaultString;
		public string Poradi = ConstantsFxI.DefaultString;
	}
}

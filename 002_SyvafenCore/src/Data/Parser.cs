/*
 * IntegerTryParse returns the parsed integer, or 0 when parsing fails.
 */
namespace Syvafen.Core.Data {
	public sealed class Parser {

		public static int IntegerTryParse(string integer) {
			int.TryParse( integer, out int i );
			return i;
		}

	}
}

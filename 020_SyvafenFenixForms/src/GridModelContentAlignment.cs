using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
	/// <summary>
	/// Vodorovná pozice obsahu buňky v grid controlu
	/// </summary>
	public enum GridModelContentAlignment {
		/// <summary>
		/// The numeric values are explicit, so casts to and from int keep their meaning if the
		/// members are reordered.
		/// </summary>
		Left	= 0,
		Center	= 1,
		Right	= 2
	}
}

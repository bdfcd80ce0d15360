using System.Collections.ObjectModel;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
	/// <summary>
	/// Kolekce struktur menu příkazů.
	/// </summary>
	public class MenuItemControllerCollection : Collection<MenuItemController>
	{}
}

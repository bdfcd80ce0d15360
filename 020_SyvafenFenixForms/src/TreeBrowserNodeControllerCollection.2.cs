using System.Collections.ObjectModel;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
	/// <summary>
	/// Kolekce kontrolérů uzlů stromkového zobrazení.
	/// </summary>
	public class TreeBrowserNodeControllerCollection : Collection<TreeBrowserNodeController>
	{}
}

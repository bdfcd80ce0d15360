/*
 * Menu model whose task menu is null unless a subclass overrides it.
 */
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
	public class MenuModel
	{
		public virtual MenuItemControllerCollection TaskMenu
		{
			get { return null; }
		}
	}
}

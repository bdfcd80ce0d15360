/*
 * Menu item controller that carries a collection of child items for a submenu. The collection is
 * stored as passed. SubMenuMenuItemBuilder enumerates it when the menu is built.
 */
using System.Drawing;

namespace Syvafen.Fenix.Forms {
	/// <summary>
	/// Struktura položky menu příkazů s podmenu.
	/// </summary>
	public class SubMenuMenuItemController : MenuItemController
	{
		private MenuItemControllerCollection subMenu;

		public MenuItemControllerCollection SubMenu
		{
			get { return subMenu; }
		}

		public SubMenuMenuItemController(string text, Icon icon, MenuItemControllerCollection subMenu)
			: base( text, icon )
		{
			this.subMenu = subMenu;
		}

		/// <summary>
		/// The title here has no icon.
		/// </summary>
		public SubMenuMenuItemController(string text, MenuItemControllerCollection subMenu) : base( text )
		{
			this.subMenu = subMenu;
		}
	}
}

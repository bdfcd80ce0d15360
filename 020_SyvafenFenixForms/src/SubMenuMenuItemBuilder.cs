/*
 * Builds a menu item that has a dropdown. The base builder creates the item from the controller.
 * Each entry in SubMenu is then built separately and appended below it.
 */
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
	/// <summary>
	/// Tvůrce menu příkazů s podmenu.
	/// </summary>
	public class SubMenuMenuItemBuilder : MenuItemBuilder
	{
		internal SubMenuMenuItemBuilder( SubMenuMenuItemController controller ) : base( controller ) {}

		public override ToolStripMenuItem Build()
		{
			ToolStripMenuItem menu = base.Build();
			// The cast holds because the internal constructor only accepts a
			// SubMenuMenuItemController.
			addSubmenu( menu, (SubMenuMenuItemController)Controller );

			return menu;
		}

		private void addSubmenu( ToolStripMenuItem parentMenu, SubMenuMenuItemController controller ) {
			foreach( MenuItemController subMenuController in controller.SubMenu ) {
				// Children are built through MenuBuilder.BuildMenuItem and appended in collection
				// order.
				ToolStripMenuItem menu = MenuBuilder.BuildMenuItem( subMenuController );
				parentMenu.DropDown.Items.Add( menu );
			}
		}
	}
}

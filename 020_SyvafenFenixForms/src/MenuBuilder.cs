using System.Windows.Forms;

namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// Picks the builder that fits a menu item controller.
    /// </summary>
    public static class MenuBuilder
    {
        public static MenuItemBuilder CreateMenuItemBuilder(MenuItemController controller)
        {
            if (controller is PermittableCommandMenuItemController)
            {
                return new PermittableCommandMenuItemBuilder((PermittableCommandMenuItemController)controller);
            }
            if (controller is CommandMenuItemController)
            {
                return new CommandMenuItemBuilder((CommandMenuItemController)controller);
            }
            if (controller is SubMenuMenuItemController)
            {
                return new SubMenuMenuItemBuilder((SubMenuMenuItemController)controller);
            }
            return new MenuItemBuilder(controller);
        }

        public static ToolStripMenuItem BuildMenuItem(MenuItemController controller)
        {
            return CreateMenuItemBuilder(controller).Build();
        }
    }
}

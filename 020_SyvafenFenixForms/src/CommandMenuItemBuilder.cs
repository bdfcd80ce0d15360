/*
 * Builds a menu item through the base MenuItemBuilder, then registers it with its
 * CommandMenuItemController so that clicking the item runs the controller's command.
 */
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
    public class CommandMenuItemBuilder : MenuItemBuilder {
        public override ToolStripMenuItem Build() {
            ToolStripMenuItem result = base.Build();
            addCommand(result, (CommandMenuItemController)Controller);
            return result;
        }

        private void addCommand(ToolStripMenuItem menu, CommandMenuItemController controller) {
            controller.RegisterMenuControl(menu);
        }

        /// <summary>
        /// Internal, so only code in this assembly can create this builder.
        /// </summary>
        internal CommandMenuItemBuilder(CommandMenuItemController controller) : base(controller) {
            
        }

    }
}

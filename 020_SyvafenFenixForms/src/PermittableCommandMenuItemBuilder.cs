/*
 * Builds a command menu item and, when its command's permission checker denies permission, draws
 * the item in the prohibited color and italic font.
 */
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
    public class PermittableCommandMenuItemBuilder : CommandMenuItemBuilder {
        public override ToolStripMenuItem Build() {
            PermittableCommandWithTitle command = ((PermittableCommandMenuItemController)Controller).PermittableCommand;
            ToolStripMenuItem result = base.Build();
            // Permission is checked once at build time, and the item stays clickable; only its
            // look changes.
            if (!command.PermissionChecker.IsPermitted()) {
                result.ForeColor = ColorScheme.ProhibitedPermittableMenuItemForeColor;
                result.Font = FontSet.ProhibitedPermittableMenuItemFont;
            }
            return result;
        }

        public PermittableCommandMenuItemBuilder(PermittableCommandMenuItemController controller) 
            : base(controller) {
        }
    }
}

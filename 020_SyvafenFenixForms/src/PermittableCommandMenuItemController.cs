/*
 * Command menu item controller whose command is a PermittableCommandWithTitle, exposed typed
 * through PermittableCommand so builders can reach its permission checker.
 */
namespace Syvafen.Fenix.Forms {
    public class PermittableCommandMenuItemController : CommandMenuItemController {

        public PermittableCommandWithTitle PermittableCommand { 
            get {
                return ((PermittableCommandWithTitle)Command);
            }
        }

        public PermittableCommandMenuItemController(PermittableCommandWithTitle command) : base(command) {
            setTitleValue(command.Title);
        }
        
    }
}

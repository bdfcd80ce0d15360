using System;
using System.Windows.Forms;
using Syvafen.Fenix.Internals;

namespace Syvafen.Fenix.Forms {
    /// <summary>
    /// Command that notifies the end-user about prohibited permission via message box.
    /// </summary>
    public class ProhibitedFeatureDialog : ICommand {

        private IPermissionChecker checker;
        private ICommand dialog;

        /// <summary>
        /// <see cref="ICommand">Dialog</see> to notify the end-user about the prohibited permission.
        /// 
        /// The message box with default button and original text is set dy default.
        /// </summary>
        public ICommand DialogCommand {
            get {
                return dialog;
            }
            set {
                dialog = value;
            }
        }

        /// <summary>
        /// Reads checker.PermissionName at the moment of the call.
        /// </summary>
        public string BuildText() {
            return string.Format("Je vyžadováno oprávnění \"{0}\".", checker.PermissionName);
        }

        /// <summary>
        /// Executes prohibited procedure that involves the notification about the prohibited permission.
        /// </summary>
        public void Execute() {
            // Setting DialogCommand to null makes Execute throw.
            dialog.Execute();
        }

        public ProhibitedFeatureDialog(IPermissionChecker checker) {
            if (checker == null) {
                throw new ArgumentNullException("checker");
            }
            // checker has to be assigned before the default dialog is built, because BuildText
            // reads it. The message text is fixed at this point, so later PermissionName changes
            // do not reach the default dialog.
            this.checker = checker;
            this.dialog = buildDefaultDialogCommand();
        }

        private ICommand buildDefaultDialogCommand() {
            return new MessageBoxDialogCommand(BuildText(), "Chybějící oprávnění", MessageBoxButtons.OK, MessageBoxIcon.Error);
        }
    }
}

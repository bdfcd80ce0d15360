using System;

namespace Syvafen.Fenix.Forms {
    /// <summary>
    /// Command associated with permission checker.
    /// </summary>
    public class PermittableCommandWithTitle : CommandWithTitle {

        private IPermissionChecker permissionChecker;
        private CommandWithTitle commandRequiredPermission;
        private ICommand whenProhibitedAlternative;

        public IPermissionChecker PermissionChecker { get { return permissionChecker; } }

        public ICommand WhenProhibitedAlternative { get { return whenProhibitedAlternative; } set { whenProhibitedAlternative = value; } }

        /// <summary>
        /// <see cref="CommandWithTitle.Execute">Overrides</see>. Executes the command that requires property permission only
        /// if <see cref="PermissionChecker">PermissionChecker</see> permits the required permission.
        /// (See <see cref="PermittableCommandWithTitle(IPermissionChecker, CommandWithTitle)">PermittableCommandWithTitle</see>)
        /// 
        /// Otherwise alternatie command <see cref="WhenProhibitedAlternative">WhenProhibitedAlternative</see> is executed (see <see cref="ProhibitedFeatureDialog">ProhibitedFeatureDialog</see>).
        /// </summary>
        public override void Execute() {
            // Permission is checked on every execution, not once at construction, so a change of
            // rights applies to the next click.
            if (permissionChecker.IsPermitted()) {
                commandRequiredPermission.Execute();
            } else {
                executeAlternative();
            }
        }

        private void executeAlternative() {
            // With a null alternative, a prohibited execution does nothing and reports nothing.
            if(whenProhibitedAlternative == null) {
                return;
            }
            whenProhibitedAlternative.Execute();
        }

        /// <summary>
        /// The plain command is wrapped in a CommandExecutor so it carries the title this class
        /// copies.
        /// </summary>
        public PermittableCommandWithTitle(IPermissionChecker checker, ICommand commandRequiredPermission, TextWithIcon title)
            : this(checker, new CommandExecutor(commandRequiredPermission, title)) {
        }

        /// <summary>
        /// Permittable command by permission checker <paramref name="checker"/>.
        /// 
        /// Default <see cref="PermittableCommandWithTitle.WhenProhibitedAlternative">alternative procedure</see> is set.
        /// </summary>
        /// <param name="checker">Checker of the permission</param>
        /// <param name="commandRequiredPermission">Command that is executed only if checked permission was permitted</param>
        public PermittableCommandWithTitle(IPermissionChecker checker, CommandWithTitle commandRequiredPermission) {
            if (checker == null) {
                throw new ArgumentNullException("checker");
            }
            if (commandRequiredPermission == null) {
                throw new ArgumentNullException("command");
            }
            permissionChecker = checker;
            this.commandRequiredPermission = commandRequiredPermission;
            // Title is taken from the wrapped command at construction; later assignments to that
            // command's Title are not followed.
            Title = commandRequiredPermission.Title;
            // By default a prohibited execution shows the missing-permission message box; set
            // WhenProhibitedAlternative to null to suppress it.
            whenProhibitedAlternative = new ProhibitedFeatureDialog(checker);
        }

    }
}

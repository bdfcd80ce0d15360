/*
 * Shows one application's assigned permissions for one user as a permissions-tree node, labelled
 * with the application name. The node looks up its AssignedPermissions record lazily through the
 * shared PermissionsData and caches it in a field. Its child nodes and its context-menu command
 * receive that same record and data object.
 */
namespace Syvafen.Fenix.Users.Controller
{
    using System;
    using Permissions;
    using Data;
    using Syvafen.Fenix.Forms;
    using Internals;
    using Users.Forms;

    [System.CLSCompliant(false)]
    public class PermissionsTreeAssignedPermissionsController : PermissionsTreeNodeController
    {
        private User user;
        private Application application;

        private AssignedPermissions assignment;

        /// <summary>
        /// Ignores the text stored in the base class and always shows the application name.
        /// </summary>
        public override string Text
        {
            get
            {
                return application.Name;
            }
        }

        public override TreeBrowserNodeControllerCollection CreateSubItems()
        {
            // The cached record is dropped and fetched again, so each expansion builds the
            // children from the current stored assignment.
            refreshAssignment();

            TreeBrowserNodeControllerCollection collection = new TreeBrowserNodeControllerCollection();

            collection.Add(new PermissionsTreeRolesController(assignment, Data));
            collection.Add(new PermissionsTreeOwnersController(assignment, Data));

            // The data-restrictions child is added only when restrictions exist for this
            // application, so the node has either two or three children.
            if (Data.IsRestrictionDefined(application))
            {
                collection.Add(new PermissionsTreeDataRestrictionsController(assignment, Data));
            }

            return collection;
        }

        private void refreshAssignment()
        {
            assignment = null;
            findAssignmentIfNotSetYet();
        }

        public override ContextMenuModel CreateContextMenu()
        {
            // Unlike CreateSubItems, this keeps any cached record, so the menu may act on the
            // record fetched at the last expansion.
            findAssignmentIfNotSetYet();

            ContextMenuModel result = new ContextMenuModel();

            result.Actions.Add(buildShowCopyPermissionsCommand());
            AddRefreshThisNodeCommandToContextMenu(result);

            return result;
        }

        private PermittableCommandMenuItemController buildShowCopyPermissionsCommand()
        {
            ShowAssignedPermissionsEditDialogCommand command = new ShowAssignedPermissionsEditDialogCommand(this.assignment, this.Data);
            // The copy/edit command is wrapped in an administrator permission checker, so the menu
            // item's availability depends on that check.
            return new PermittableCommandMenuItemController(new PermittableCommandWithTitle(new AdministratorRequiredPermissionChecker(), command));
        }

        /// <summary>
        /// Leaves a cached record untouched; a null result from FindAssignedPermissions is not
        /// cached, so the lookup runs again on the next call.
        /// </summary>
        private void findAssignmentIfNotSetYet()
        {
            if (assignment == null)
            {
                assignment = Data.FindAssignedPermissions(application, user);
            }
        }

        public PermissionsTreeAssignedPermissionsController(User user, Application application, PermissionsData data)
            : base(data)
        {
            CObrazky obrazky = new CObrazky();
            // application is read here before any null check, so a null application fails at this
            // point. The icon name is "application " followed by the application code.
            this.SetNamedIcon(new NamedIcon("application " + application.Code, obrazky.CtiIkonuUlohy(application.Code)));
            this.user = user;
            this.application = application;
        }
    }
}

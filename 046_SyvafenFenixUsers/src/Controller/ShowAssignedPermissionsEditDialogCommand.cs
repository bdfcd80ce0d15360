namespace Syvafen.Fenix.Users.Controller
{
    using Syvafen.Fenix.Forms;
    using Syvafen.Fenix.Users.Data;
    using Syvafen.Fenix.Users.Forms;
    using Syvafen.Fenix.Users.Permissions;

    /// <summary>
    /// Opens the edit dialog of an assignment; OK saves it.
    /// </summary>
    [System.CLSCompliant(false)]
    public class ShowAssignedPermissionsEditDialogCommand : ShowEditDialogCommand
    {
        public ShowAssignedPermissionsEditDialogCommand(AssignedPermissions assignment, PermissionsData data)
            : base(new AssignedPermissionsEditController(assignment, data), new TextWithIcon("Upravit přidělená oprávnění", UsersIconSet.AssignedPermissions.Icon))
        {
        }
    }
}

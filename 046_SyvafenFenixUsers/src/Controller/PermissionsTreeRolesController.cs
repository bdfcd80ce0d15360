namespace Syvafen.Fenix.Users.Controller
{
    using Syvafen.Fenix.Users.Data;
    using Syvafen.Fenix.Users.Forms;
    using Syvafen.Fenix.Users.Permissions;

    /// <summary>
    /// The roles of an assignment, shown in the role grid.
    /// </summary>
    [System.CLSCompliant(false)]
    public class PermissionsTreeRolesController : PermissionsTreeGrantsController
    {
        public PermissionsTreeRolesController(AssignedPermissions assignment, PermissionsData data)
            : base(data, "Role", UsersIconSet.RoleCollection, new ApplicationRoleGridController(assignment.GrantedRoles()))
        {
        }
    }
}

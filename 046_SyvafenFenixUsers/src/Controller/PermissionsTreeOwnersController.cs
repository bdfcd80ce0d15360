namespace Syvafen.Fenix.Users.Controller
{
    using Syvafen.Fenix.Forms;
    using Syvafen.Fenix.Users.Data;
    using Syvafen.Fenix.Users.Forms;
    using Syvafen.Fenix.Users.Permissions;

    /// <summary>
    /// The owners of an assignment, shown in a grid.
    /// </summary>
    [System.CLSCompliant(false)]
    public class PermissionsTreeOwnersController : PermissionsTreeGrantsController
    {
        public PermissionsTreeOwnersController(AssignedPermissions assignment, PermissionsData data)
            : base(data, "Majitelé", UsersIconSet.OwnerCollection, new SimpleGridController<Owner>(assignment.GrantedOwners(), createModel()))
        {
        }

        private static GridModel<Owner> createModel()
        {
            GridModel<Owner> model = new GridModel<Owner>();
            model.Columns.Add(new GridModelColumn("IdentificationNumber", "IČO"));
            model.Columns.Add(new GridModelColumn("Name", "Název"));
            return model;
        }
    }
}

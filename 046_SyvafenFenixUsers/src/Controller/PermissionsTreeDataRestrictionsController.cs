namespace Syvafen.Fenix.Users.Controller
{
    using Syvafen.Fenix.Forms;
    using Syvafen.Fenix.Users.Data;
    using Syvafen.Fenix.Users.Forms;
    using Syvafen.Fenix.Users.Permissions;

    /// <summary>
    /// The data restriction intervals of an assignment, shown in a grid.
    /// </summary>
    [System.CLSCompliant(false)]
    public class PermissionsTreeDataRestrictionsController : PermissionsTreeGrantsController
    {
        public PermissionsTreeDataRestrictionsController(AssignedPermissions assignment, PermissionsData data)
            : base(data, "Omezení dat", UsersIconSet.DataRestrictionCollection, new SimpleGridController<DataRestrictionInterval>(assignment.GrantedIntervals(), createModel()))
        {
        }

        private static GridModel<DataRestrictionInterval> createModel()
        {
            GridModel<DataRestrictionInterval> model = new GridModel<DataRestrictionInterval>();
            model.Columns.Add(new GridModelColumn("Restriction", "Omezení"));
            model.Columns.Add(new GridModelColumn("Owner", "Majitel"));
            model.Columns.Add(new GridModelColumn("Min", "Od"));
            model.Columns.Add(new GridModelColumn("Max", "Do"));
            return model;
        }
    }
}

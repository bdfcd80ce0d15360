namespace Syvafen.Fenix.Users.Controller
{
    using Syvafen.Fenix.Forms;
    using Syvafen.Fenix.Users.Data;
    using Syvafen.Fenix.Users.Forms;
    using Syvafen.Fenix.Users.Permissions;

    /// <summary>
    /// Node listing the applications in which the user holds a role.
    /// </summary>
    [System.CLSCompliant(false)]
    public class PermissionsTreeApplicationsWithGrantController : PermissionsTreeNodeController
    {
        private User user;

        public override TreeBrowserNodeControllerCollection CreateSubItems()
        {
            TreeBrowserNodeControllerCollection collection = new TreeBrowserNodeControllerCollection();
            foreach (Application application in Data.FindApplicationsWithGrant(user))
            {
                collection.Add(new PermissionsTreeAssignedPermissionsController(user, application, Data));
            }
            return collection;
        }

        public PermissionsTreeApplicationsWithGrantController(User user, PermissionsData data)
            : base(data, "Aplikace", UsersIconSet.ApplicationCollection)
        {
            this.user = user;
        }
    }
}

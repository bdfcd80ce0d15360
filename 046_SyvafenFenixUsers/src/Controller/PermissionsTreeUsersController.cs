namespace Syvafen.Fenix.Users.Controller
{
    using Syvafen.Fenix.Forms;
    using Syvafen.Fenix.Users.Data;
    using Syvafen.Fenix.Users.Forms;
    using Syvafen.Fenix.Users.Permissions;

    /// <summary>
    /// Node listing every user.
    /// </summary>
    [System.CLSCompliant(false)]
    public class PermissionsTreeUsersController : PermissionsTreeNodeController
    {
        public override TreeBrowserNodeControllerCollection CreateSubItems()
        {
            TreeBrowserNodeControllerCollection collection = new TreeBrowserNodeControllerCollection();
            foreach (User user in Data.FindAllUsers())
            {
                collection.Add(new PermissionsTreeUserController(user, Data));
            }
            return collection;
        }

        public PermissionsTreeUsersController(PermissionsData data)
            : base(data, "Uživatelé", UsersIconSet.UserCollection)
        {
        }
    }
}

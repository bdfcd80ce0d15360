/*
 * Represents one user in the permissions tree, and its only child lists the applications for which
 * the user has a grant. The label is fixed when the node is built, while the icon is worked out
 * again each time it is read.
 */
namespace Syvafen.Fenix.Users.Controller
{
    using Syvafen.Fenix.Forms;
    using Syvafen.Fenix.Users.Data;
    using Syvafen.Fenix.Users.Forms;

    [System.CLSCompliant(false)]
    public class PermissionsTreeUserController : PermissionsTreeNodeController
    {
        private User user;

        public override TreeBrowserNodeControllerCollection CreateSubItems()
        {
            TreeBrowserNodeControllerCollection collection = new TreeBrowserNodeControllerCollection();

            collection.Add(new PermissionsTreeApplicationsWithGrantController(this.user, this.Data));

            return collection;
        }

        public override NamedIcon NamedIcon
        {
            get
            {
                // Administrators get their own icon; the check runs on every read, so a change to
                // IsAdministrator shows up in the icon.
                if (this.user.IsAdministrator)
                {
                    return UsersIconSet.AdministratorUser;
                }
                else
                {
                    return UsersIconSet.User;
                }
            }
        }

        public PermissionsTreeUserController(User user, PermissionsData data)
            : base(data)
        {
            // DisplayText is copied once, so later changes to it do not update the label, and a
            // null user throws here.
            this.SetText(user.DisplayText);
            this.user = user;
        }
    }
}

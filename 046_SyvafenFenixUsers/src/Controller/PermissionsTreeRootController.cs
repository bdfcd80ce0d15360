/*
 * Acts as the top of the permissions tree, with a fixed icon and a single users node as its only
 * child. That child receives a new PermissionsData, which is then passed down to every node
 * beneath it.
 */
namespace Syvafen.Fenix.Users.Controller
{
    using Syvafen.Fenix.Forms;
    using Syvafen.Fenix.Users.Data;
    using Syvafen.Fenix.Users.Forms;

    [System.CLSCompliant(false)]
    public class PermissionsTreeRootController : EmptyTreeBrowserNodeController
    {
        public override NamedIcon NamedIcon
        {
            get
            {
                return UsersIconSet.Permissions;
            }
        }

        public override TreeBrowserNodeControllerCollection CreateSubItems()
        {
            TreeBrowserNodeControllerCollection collection = new TreeBrowserNodeControllerCollection();

            // Each call creates a fresh PermissionsData, so re-expanding the root starts a new
            // data context for the whole subtree.
            collection.Add(new PermissionsTreeUsersController(new PermissionsData()));

            return collection;
        }

        public override bool HasSubItems
        {
            get
            {
                return true;
            }
        }
    }
}

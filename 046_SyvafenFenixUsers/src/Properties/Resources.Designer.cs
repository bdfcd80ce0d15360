namespace Syvafen.Fenix.Users.Properties
{
    /// <summary>
    /// The icons of Resources.resx (blank placeholders).
    /// </summary>
    internal static class Resources
    {
        private static System.Resources.ResourceManager resourceMan;

        internal static System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                {
                    resourceMan = new System.Resources.ResourceManager("Syvafen.Fenix.Users.Properties.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }

        internal static System.Drawing.Icon Application { get { return (System.Drawing.Icon)ResourceManager.GetObject("Application"); } }

        internal static System.Drawing.Icon ApplicationCollection { get { return (System.Drawing.Icon)ResourceManager.GetObject("ApplicationCollection"); } }

        internal static System.Drawing.Icon User { get { return (System.Drawing.Icon)ResourceManager.GetObject("User"); } }

        internal static System.Drawing.Icon AdministratorUser { get { return (System.Drawing.Icon)ResourceManager.GetObject("AdministratorUser"); } }

        internal static System.Drawing.Icon UserCollection { get { return (System.Drawing.Icon)ResourceManager.GetObject("UserCollection"); } }

        internal static System.Drawing.Icon Permissions { get { return (System.Drawing.Icon)ResourceManager.GetObject("Permissions"); } }

        internal static System.Drawing.Icon Role { get { return (System.Drawing.Icon)ResourceManager.GetObject("Role"); } }

        internal static System.Drawing.Icon RoleCollection { get { return (System.Drawing.Icon)ResourceManager.GetObject("RoleCollection"); } }

        internal static System.Drawing.Icon Owner { get { return (System.Drawing.Icon)ResourceManager.GetObject("Owner"); } }

        internal static System.Drawing.Icon OwnerCollection { get { return (System.Drawing.Icon)ResourceManager.GetObject("OwnerCollection"); } }

        internal static System.Drawing.Icon DataRestriction { get { return (System.Drawing.Icon)ResourceManager.GetObject("DataRestriction"); } }

        internal static System.Drawing.Icon DataRestrictionCollection { get { return (System.Drawing.Icon)ResourceManager.GetObject("DataRestrictionCollection"); } }

        internal static System.Drawing.Icon AssignedPermissions { get { return (System.Drawing.Icon)ResourceManager.GetObject("AssignedPermissions"); } }

        internal static System.Drawing.Icon CopyUserPermissions { get { return (System.Drawing.Icon)ResourceManager.GetObject("CopyUserPermissions"); } }
    }
}

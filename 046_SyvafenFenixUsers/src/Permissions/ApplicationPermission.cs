using Syvafen.Fenix.Users.Core;

namespace Syvafen.Fenix.Users.Permissions
{
    /// <summary>
    /// One permission (function) of an application, given to users through roles.
    /// </summary>
    public class ApplicationPermission
    {
        private IdValue id = new IdValue();
        private IdValue code = new IdValue();
        private Application application;

        public IdValue Id { get { return id; } }

        public IdValue Code { get { return code; } }

        public Application Application { get { return application; } }

        public string Name { get; set; }

        public string Description { get; set; }

        public ApplicationPermission(Application application)
        {
            this.application = application;
        }
    }

    public class ApplicationPermissionCollection : ExtendedCollection<ApplicationPermission>
    {
        public bool Contains(int id)
        {
            foreach (ApplicationPermission permission in this)
            {
                if (permission.Id.Value == id)
                {
                    return true;
                }
            }
            return false;
        }
    }
}

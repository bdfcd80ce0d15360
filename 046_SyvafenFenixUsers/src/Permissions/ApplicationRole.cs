using Syvafen.Fenix.Users.Core;

namespace Syvafen.Fenix.Users.Permissions
{
    /// <summary>
    /// A role (group of permissions) of one application.
    /// </summary>
    public class ApplicationRole
    {
        private IdValue id = new IdValue();
        private Application application;

        public IdValue Id { get { return id; } }

        public Application Application { get { return application; } }

        public string Name { get; set; }

        public string Description { get; set; }

        public ApplicationRole(Application application, int id, string name, string description)
        {
            this.application = application;
            this.id.Value = id;
            Name = name;
            Description = description;
        }
    }

    public class ApplicationRoleCollection : ExtendedCollection<ApplicationRole>
    {
        public bool ContainsById(int id)
        {
            foreach (ApplicationRole role in this)
            {
                if (role.Id.Value == id)
                {
                    return true;
                }
            }
            return false;
        }
    }
}

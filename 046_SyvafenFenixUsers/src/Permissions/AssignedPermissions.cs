namespace Syvafen.Fenix.Users.Permissions
{
    /// <summary>
    /// What one user holds in one application: roles, owners and data restriction intervals.
    /// </summary>
    public class AssignedPermissions
    {
        private User user;
        private Application application;
        private ApplicationRoleCollection roles = new ApplicationRoleCollection();
        private OwnerCollection owners = new OwnerCollection();
        private DataRestrictionIntervalCollection intervals = new DataRestrictionIntervalCollection();

        public User User { get { return user; } }

        public Application Application { get { return application; } }

        public void Grant(ApplicationRoleCollection grantedRoles)
        {
            roles.AddRange(grantedRoles);
        }

        public void Grant(OwnerCollection grantedOwners)
        {
            owners.AddRange(grantedOwners);
        }

        public void Grant(DataRestrictionIntervalCollection grantedIntervals)
        {
            intervals.AddRange(grantedIntervals);
        }

        public ApplicationRoleCollection GrantedRoles()
        {
            return roles;
        }

        public OwnerCollection GrantedOwners()
        {
            return owners;
        }

        public DataRestrictionIntervalCollection GrantedIntervals()
        {
            return intervals;
        }

        public AssignedPermissions(User user, Application application)
        {
            this.user = user;
            this.application = application;
        }
    }
}

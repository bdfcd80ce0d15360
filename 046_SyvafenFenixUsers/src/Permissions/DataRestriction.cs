using Syvafen.Fenix.Users.Core;

namespace Syvafen.Fenix.Users.Permissions
{
    /// <summary>
    /// A kind of data (a code list of an application) that can be limited to intervals per user.
    /// </summary>
    public class DataRestriction
    {
        private IdValue id = new IdValue();
        private Application application;

        public IdValue Id { get { return id; } }

        public Application Application { get { return application; } }

        public string Name { get; set; }

        public int Kind { get; set; }

        public string Description { get; set; }

        public string TableName { get; set; }

        public int Length { get; set; }

        public DataRestriction(Application application)
        {
            this.application = application;
        }

        public override string ToString()
        {
            return Name;
        }
    }

    public class DataRestrictionCollection : ExtendedCollection<DataRestriction>
    {
        public bool ExistsWithId(int id)
        {
            foreach (DataRestriction restriction in this)
            {
                if (restriction.Id.Value == id)
                {
                    return true;
                }
            }
            return false;
        }
    }
}

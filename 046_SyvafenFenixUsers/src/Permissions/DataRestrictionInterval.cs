using Syvafen.Fenix.Users.Core;

namespace Syvafen.Fenix.Users.Permissions
{
    /// <summary>
    /// The interval Min..Max of a data restriction that a user may see for one owner. Intervals
    /// are equal when restriction, owner, user and both bounds are; the stored id is not compared.
    /// </summary>
    public class DataRestrictionInterval
    {
        private IdValue id = new IdValue();
        private DataRestriction restriction;
        private Owner owner;
        private User user;

        public IdValue Id { get { return id; } }

        public DataRestriction Restriction { get { return restriction; } }

        public Owner Owner { get { return owner; } }

        public User User { get { return user; } }

        public string Min { get; set; }

        public string Max { get; set; }

        public DataRestrictionInterval(DataRestriction restriction, Owner owner, User user)
        {
            this.restriction = restriction;
            this.owner = owner;
            this.user = user;
        }

        public override bool Equals(object obj)
        {
            DataRestrictionInterval other = obj as DataRestrictionInterval;
            return other != null
                && other.restriction.Id.Value == restriction.Id.Value
                && Equals(other.owner, owner)
                && other.user.Id.Value == user.Id.Value
                && other.Min == Min
                && other.Max == Max;
        }

        public override int GetHashCode()
        {
            return restriction.Id.Value ^ user.Id.Value;
        }
    }

    public class DataRestrictionIntervalCollection : ExtendedCollection<DataRestrictionInterval>
    {
    }
}

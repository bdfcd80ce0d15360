using Syvafen.Fenix.Users.Core;

namespace Syvafen.Fenix.Users.Permissions
{
    /// <summary>
    /// An owner (organisation) whose data a user may work with. Owners are equal when their
    /// identification numbers are.
    /// </summary>
    public class Owner
    {
        private IdentificationNumber identificationNumber;

        public IdentificationNumber IdentificationNumber { get { return identificationNumber; } }

        public string Name { get; set; }

        public Owner(IdentificationNumber identificationNumber, string name)
        {
            this.identificationNumber = identificationNumber;
            Name = name;
        }

        public override bool Equals(object obj)
        {
            Owner other = obj as Owner;
            return other != null && Equals(other.identificationNumber, identificationNumber);
        }

        public override int GetHashCode()
        {
            return identificationNumber == null ? 0 : identificationNumber.GetHashCode();
        }

        public override string ToString()
        {
            return Name;
        }
    }

    public class OwnerCollection : ExtendedCollection<Owner>
    {
    }
}

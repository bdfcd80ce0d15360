namespace Syvafen.Fenix.Users.Permissions
{
    /// <summary>
    /// An owner's identification number (IČO). Two numbers are equal when their values are.
    /// </summary>
    public class IdentificationNumber
    {
        private decimal value;

        public decimal Value { get { return value; } }

        public IdentificationNumber(decimal value)
        {
            this.value = value;
        }

        public override bool Equals(object obj)
        {
            IdentificationNumber other = obj as IdentificationNumber;
            return other != null && other.value == value;
        }

        public override int GetHashCode()
        {
            return value.GetHashCode();
        }

        public override string ToString()
        {
            return value.ToString();
        }
    }
}

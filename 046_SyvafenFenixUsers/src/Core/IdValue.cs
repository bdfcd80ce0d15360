namespace Syvafen.Fenix.Users.Core
{
    /// <summary>
    /// A record id; EmptyValue means the record is not stored yet.
    /// </summary>
    public class IdValue
    {
        public const int EmptyValue = 0;

        private int value = EmptyValue;

        public int Value { get { return value; } set { this.value = value; } }

        public bool IsEmpty { get { return value == EmptyValue; } }

        public override string ToString()
        {
            return value.ToString();
        }
    }
}

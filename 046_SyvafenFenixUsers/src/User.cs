using Syvafen.Fenix.Users.Core;

namespace Syvafen.Fenix.Users
{
    /// <summary>
    /// A user of the applications; DisplayText is the login followed by the description.
    /// </summary>
    public class User
    {
        private IdValue id = new IdValue();

        public IdValue Id { get { return id; } }

        public string Login { get; set; }

        public string Description { get; set; }

        public bool IsAdministrator { get; set; }

        public string DisplayText
        {
            get { return string.IsNullOrEmpty(Description) ? Login : Login + " - " + Description; }
        }

        public User(int id, string login, string description, bool isAdministrator)
        {
            this.id.Value = id;
            Login = login;
            Description = description;
            IsAdministrator = isAdministrator;
        }
    }

    public class UserCollection : ExtendedCollection<User>
    {
    }
}

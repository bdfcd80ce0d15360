using Syvafen.Fenix.Users.Core;

namespace Syvafen.Fenix.Users.Permissions
{
    /// <summary>
    /// An application whose users are given roles; Code is its prefix (e.g. "UCR").
    /// </summary>
    public class Application
    {
        private IdValue id = new IdValue();

        public IdValue Id { get { return id; } }

        public string Name { get; set; }

        public string Code { get; set; }
    }

    public class ApplicationCollection : ExtendedCollection<Application>
    {
    }
}

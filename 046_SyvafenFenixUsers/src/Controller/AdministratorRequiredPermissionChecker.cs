namespace Syvafen.Fenix.Users.Controller
{
    using Syvafen.Fenix.Forms;
    using Syvafen.Fenix.SpolecneKlient.Data;

    /// <summary>
    /// Permits only an administrator signed in through the shared connection.
    /// </summary>
    public class AdministratorRequiredPermissionChecker : IPermissionChecker
    {
        public bool IsPermitted()
        {
            return Connector.User.JeAdmin;
        }

        public string PermissionName { get { return "Administrátor"; } }
    }
}

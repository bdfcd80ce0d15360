using System;
using Noris.Clients.ServiceGate;

namespace Syvafen.IDM.ConfigEditorUtil
{
    /// <summary>
    /// Connection to the ERP application server (HeG) through its ServiceGate: address, database profile and
    /// sign-in; VerifyHeGConnect prepares the connector and tries a sign-in.
    /// </summary>
    public class HegConnection
    {
        public string AppServer { get; set; } = "";
        public string Login { get; set; } = "";
        public string DbProfil { get; set; } = "";
        public string Password { get; set; } = "";
        public LogOnInfo LogonInfo { get; private set; }
        public ServiceGateConnector SGC { get; private set; }

        public bool VerifyHeGConnect(ref string excMessage)
        {
            excMessage = "";
            try
            {
                LogonInfo = new LogOnInfo(DbProfil, Login, Password);
                SGC = ServiceGateConnector.Create(new Uri(AppServer));
                SGC.LogOn(LogonInfo);
                SGC.LogOff();
                return true;
            }
            catch (Exception ex)
            {
                excMessage = ex.Message;
                if (ex.InnerException != null)
                    excMessage += "; " + ex.InnerException.Message;
                return false;
            }
        }
    }
}

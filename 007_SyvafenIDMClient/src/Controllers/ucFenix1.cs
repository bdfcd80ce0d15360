/*
 * Acts as one navigation item whose constructor overload decides what selecting it does.
 * Inicializuj may first run a connection test against the authentication web service. It then
 * picks a single target in a fixed order: a list control over a database object, a window type
 * created by reflection and shown modally, or an external program started by RunExe. Only the list
 * case returns a control; every other path returns null. All state is set once in the constructor
 * and read again on each initialisation.
 */
using System;
using System.Windows.Controls;
using Syvafen.Core.Data;
using Syvafen.Fenix.SpolecneKlient.Interface;
using Syvafen.Fenix.SpolecneKlient;
using Syvafen.Core.Base;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Client.UserControls;
using System.Diagnostics;
using System.Windows;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.IDM.Data;
using System.ServiceModel;
using System.ServiceModel.Channels;
using System.Windows.Input;
using System.IO;
using System.Security.Principal;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucFenix1 : BaseController
    {
        #region Properties
        /// <summary>
        /// Every constructor sets this caption, and DejNadpisPolozky returns it unchanged.
        /// </summary>
        string _nadpisPolozky;
        /// <summary>
        /// When non-null, this takes precedence over _frmType and _programToRun in Inicializuj and
        /// is handed to the list control.
        /// </summary>
        ClassDatabaseIO _dbObject;
        /// <summary>
        /// This window type is instantiated by reflection only when no database object is set;
        /// otherwise it is passed to the list control.
        /// </summary>
        Type _frmType;
        bool _testWebSluzby;
        /// <summary>
        /// Defaults to false. It is passed to the list control, or as the single constructor
        /// argument to the two window types matched by name in Inicializuj.
        /// </summary>
        bool _externiIdm;
        /// <summary>
        /// This path or program name is used by RunExe, which is reached only when neither a
        /// database object nor a window type is set.
        /// </summary>
        string _programToRun;
        /// <summary>
        /// Only the five-argument constructor sets this, and that makes Inicializuj use the ucList
        /// overload receiving _useTempPwdSetting. Otherwise _useTempPwdSetting, which defaults to
        /// true, is never passed on.
        /// </summary>
        bool _useTempPwdSettingDef = false;
        bool _useTempPwdSetting = true;
        #endregion Properties

        #region Constructor
        public ucFenix1(string nadpisPolozky, ClassDatabaseIO dbObject, Type frmType, bool externiIdm)
        {
            _nadpisPolozky = nadpisPolozky;
            _dbObject = dbObject;
            _frmType = frmType;
            _externiIdm = externiIdm;
        }
        public ucFenix1(string nadpisPolozky, ClassDatabaseIO dbObject, Type frmType, bool externiIdm, bool useTempPwdSetting)
        {
            _nadpisPolozky = nadpisPolozky;
            _dbObject = dbObject;
            _frmType = frmType;
            _externiIdm = externiIdm;
            _useTempPwdSetting = useTempPwdSetting;
            _useTempPwdSettingDef = true;
        }
        public ucFenix1(string nadpisPolozky, ClassDatabaseIO dbObject, Type frmType)
        {
            _nadpisPolozky = nadpisPolozky;
            _dbObject = dbObject;
            _frmType = frmType;
        }
        public ucFenix1(string nadpisPolozky, ClassDatabaseIO dbObject)
        {
            _nadpisPolozky = nadpisPolozky;
            _dbObject = dbObject;
        }
        /// <summary>
        /// This is the program-launch item: with no database object or window type, Inicializuj
        /// falls through to RunExe.
        /// </summary>
        public ucFenix1(string nadpisPolozky, string programToRun)
        {
            _nadpisPolozky = nadpisPolozky;
            _programToRun = programToRun;
        }
        public ucFenix1(string nadpisPolozky)
        {
            _nadpisPolozky = nadpisPolozky;
        }

        /// <summary>
        /// Konstruktor
        /// </summary>
        /// <param name="testWebSluzby">true - testovat web stužbu WsIDM; false - netestovat web stužbu WsIDM</param>
        public ucFenix1(string nadpisPolozky, bool testWebSluzby)
        {
            // Only the test flag is stored, so after the test Inicializuj finds no target and
            // returns null.
            _nadpisPolozky = nadpisPolozky;
            _testWebSluzby = testWebSluzby;
        }
        #endregion Constructor

        #region Methods

        public override string DejNadpisPolozky()
        {
            return _nadpisPolozky;
        }

        /// <summary>
        /// Builds one message from the service status and its application list and shows it in a
        /// single box. The endpoint address comes from the settings table. Any failure inside the
        /// try appends the exception text right after the status prefix in place of "OK".
        /// </summary>
        void ZobrazitAplikaceWebovouSluzbouIdm()
        {
            string zprava = "Stav služby WsIdm je: ";
            int pocet = 0;

            new AplikaceFenix1().SeznamAplikaci();

            Mouse.OverrideCursor = Cursors.Wait;
            try
            {
                Fenix1SauNastaveni sau = new Fenix1SauNastaveni();
                // The settings row is selected by item name, and its Hodnota becomes the endpoint.
                // A missing or malformed value makes EndpointAddress throw, and the error text
                // ends up in the message.
                sau.AddToFilter(sau.GetColumnName("NazevPolozky"), "KZR_UrlIdm");//Adresa WS
                sau.Select();
                string ws = sau.Hodnota;

                // A new BasicHttpBinding channel is built on every call. ServiceInfo is the first
                // remote call, so an unreachable service fails there, before "OK" is appended.
                BasicHttpBinding binding = new BasicHttpBinding();
                EndpointAddress address = new EndpointAddress(ws);
                ChannelFactory<IAuthService> factory = new ChannelFactory<IAuthService>(binding, address);
                IAuthService clientWsIDM = factory.CreateChannel();

                ServiceInfoStatus retValInfoStatus = clientWsIDM.ServiceInfo();
                zprava += "OK\n";
                zprava += "Adresa web. služby WsIdm: " + ws + System.Environment.NewLine;
                zprava += System.Environment.NewLine;
                zprava += retValInfoStatus.Summary + System.Environment.NewLine;
                zprava += System.Environment.NewLine;

                zprava += "Seznam aplikací Fenix:" + System.Environment.NewLine;
                // Each application adds one line of the form "name (id=N)" and increments the
                // counter; two applications give two lines and a final count of 2.
                foreach (Fenix1AplikaceInfo aplikace in clientWsIDM.SeznamAplikaci())
                {
                    zprava += aplikace.Nazev + " (id=" + aplikace.Id + ")" + System.Environment.NewLine;
                    pocet++;
                }

                zprava += System.Environment.NewLine + System.Environment.NewLine + "Počet aplikací: " + pocet;
            }
            catch (Exception ex)
            {
                zprava += ex.Message;
            }


            // This runs after the try/catch, so the wait cursor is cleared whether the calls
            // succeeded or threw.
            Mouse.OverrideCursor = null;
            System.Windows.MessageBox.Show(zprava.ToString(), "Test webové služby WsIdm");
        }


        /// <summary>
        /// The web service test runs first and independently. After it, at most one branch applies,
        /// chosen by which field is non-null, in the order database object, window type, program.
        /// </summary>
        public override UserControl Inicializuj()
        {
            if (_testWebSluzby)
            {
                ZobrazitAplikaceWebovouSluzbouIdm();
            }

            if (_dbObject != null)
            {
                // The flag, not the value of _useTempPwdSetting, picks the ucList overload.
                if (_useTempPwdSettingDef == true)
                {
                    return _dbObject != null ? new ucList(_dbObject, _frmType, _externiIdm, _useTempPwdSetting) : null;
                }
                else
                {
                    return _dbObject != null ? new ucList(_dbObject, _frmType, _externiIdm) : null;
                }
            }
            else if (_frmType != null)
            {


                object frm;
                // These two types are matched by Name only and receive _externiIdm as their
                // constructor argument. Any other type needs a public parameterless constructor,
                // or Activator.CreateInstance throws.
                if (_frmType.Name == "frmFenix1SpravaAplUziv"
                    || _frmType.Name == "frmFenix1AutoLogin")
                {
                    frm = Activator.CreateInstance(_frmType, new object[] { _externiIdm });
                }
                else
                {
                    frm = Activator.CreateInstance(_frmType);
                }

                // Only a type whose direct base is Window or WindowBase is shown, modally and
                // topmost over the main window. ShowDialog blocks until the window closes. An
                // instance of any other type is created but not displayed.
                if (_frmType.BaseType == typeof(Window)
                || _frmType.BaseType == typeof(WindowBase))
                {
                    ((Window)frm).Owner = frmMain.MainForm;
                    ((Window)frm).Topmost = true;
                    ((Window)frm).ShowDialog();
                }
            }
            else if (_programToRun != null)
            {
                RunExe();
            }
            return null;
        }

        /// <summary>
        /// Resolves the start settings from _programToRun. An empty path stops with a message, and
        /// a path containing the documentation keyword opens a help page instead. SAU executables
        /// receive the session input parameter as quoted arguments. A file missing on disk stops
        /// with a message before any process starts.
        /// </summary>
        void RunExe()
        {
            System.Diagnostics.Process proc = new System.Diagnostics.Process();
            // The session input parameter may be null; both argument branches check for that.
            string textParam = Syvafen.Core.Data.Instance.ActiveSession.VstupniParametr;

            if (string.IsNullOrEmpty(_programToRun))
            {
                MessageBox.Show("Cesta k souboru vybrané úlohy je prázdná." + System.Environment.NewLine +
                                "Úlohu nelze spustit." + System.Environment.NewLine + System.Environment.NewLine +
                                "Pokud spouštíte úlohu SAU, potom v úloze Konfigurace IDM a KZR vyberte cestu k souboru SAU.exe na záložce Ostatní." + System.Environment.NewLine, "Spuštění vybrané úlohy"
                                , MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }
            else if (_programToRun.ToLower().IndexOf("wikidok") >= 0)
            {
                // Opens a fixed help page through the shell and starts no local program.
                System.Diagnostics.Process.Start("https://docs.example/fenix/doc/cs/index.php?title=Helios_Administrace_-_U%C5%BEivatelsk%C3%A1_p%C5%99%C3%ADru%C4%8Dka");
                return;
            }

            // The match is case-insensitive and by substring, so it also covers nsau.exe and any
            // path ending in sau.exe. Arguments set here are kept when the later else branch sets
            // only FileName.
            if (_programToRun.ToLower().IndexOf("sau.exe") >= 0 && textParam != null)
            {
                // The text is split at its first space, and everything after it is wrapped in
                // quotes: abc def ghi becomes abc "def ghi". With no space, IndexOf gives -1, the
                // prefix is empty and the whole text is quoted.
                int index = textParam.IndexOf(" ");
                string param = textParam.Substring(0, index + 1);
                param += "\"" + textParam.Substring(index + 1) + "\"";
                proc.StartInfo.Arguments = param;
            }

            // This is an exact, case-insensitive name match. It builds the same quoted arguments
            // again, so for nsau.exe the result equals that of the substring branch above.
            if (_programToRun.ToLower() == "nsau.exe")
            {
                proc.StartInfo.FileName = _programToRun;
                if (textParam != null)
                {
                    int index = textParam.IndexOf(" ");
                    string param = textParam.Substring(0, index + 1);
                    param += "\"" + textParam.Substring(index + 1) + "\"";
                    proc.StartInfo.Arguments = param;
                }
            }
            else
            {
                proc.StartInfo.FileName = _programToRun;
            }
            // FileInfo resolves a relative name against the current working directory, so a bare
            // program name passes only if the file lies there.
            FileInfo fi = new FileInfo((_programToRun));
            if (!fi.Exists)
            {
                string msg = "Spustitelný soubor pro vybranou úlohu nebyl nalezen:." + System.Environment.NewLine;
                msg += "Soubor: " + proc.StartInfo.FileName + System.Environment.NewLine + System.Environment.NewLine;
                msg += "Úlohu nelze spustit." + System.Environment.NewLine + System.Environment.NewLine + System.Environment.NewLine;
                msg += "Pokud spouštíte úlohu SAU, potom v úloze Konfigurace IDM a KZR vyberte cestu k souboru SAU.exe na záložce Ostatní." + System.Environment.NewLine;

                MessageBox.Show(msg, "Spuštění vybrané úlohy"
                              , MessageBoxButton.OK, MessageBoxImage.Asterisk);
                return;
            }

            // With shell execution off, FileName must be an executable file. CreateNoWindow false
            // lets a console program open its own window.
            proc.StartInfo.UseShellExecute = false;

            proc.StartInfo.CreateNoWindow = false;
            try
            {
                proc.Start();
            }
            catch (Exception)
            {
                // Any start failure shows the resolved file name and returns without waiting.
                MessageBox.Show("cesta SAU.exe: " + proc.StartInfo.FileName);
                return;
            }

            // Reached only when Start succeeded, so a process is associated with
            // this object for the wait.
            proc.WaitForExit();
        }

        #endregion Methods
    }
}

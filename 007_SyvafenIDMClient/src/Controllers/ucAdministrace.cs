/*
 * Serves one administration menu item whose behaviour depends on which constructor built it. A
 * database object yields a list control, and a window type opens that window modally. A program
 * path launches an external program or the documentation page, and a flag first runs a test call
 * to the WsIdm web service. The host reads the title through DejNadpisPolozky and calls
 * Inicializuj for the control to show. Every path except the list returns an info control, so
 * opening a window or running a program happens as a side effect of Inicializuj.
 */
using System;
using System.Windows;
using System.Windows.Controls;
using System.Diagnostics;
using Syvafen.Core.Data;
using System.ServiceModel;
using System.ServiceModel.Channels;
using Syvafen.IDM.Client.UserControls;
using Syvafen.IDM.Business;
using Syvafen.Fenix.Utils;
using System.Windows.Input;
using Syvafen.IDM.Connector;
using Syvafen.IDM.Data;
using System.IO;

namespace Syvafen.IDM.Client.Controllers
{
  public class ucAdministrace : BaseController
  {

    /// <summary>
    /// Each constructor sets only some of these fields and leaves the rest null or false, and that
    /// pattern decides which branch Inicializuj takes.
    /// </summary>
    private string _nadpisPolozky;
    private ClassDatabaseIO _dbObject;
    private Type _frmType;
    private string _programToRun;
    private bool _testWebSluzby;
    private bool _externiIdm;
    private bool _pripojeniFenixII;


    /// <summary>
    /// Full form for list and window items: externiIdm goes to the list control or to the two
    /// window types that accept it, and pripojeniFenixII goes to the info control.
    /// </summary>
    public ucAdministrace(string nadpisPolozky, ClassDatabaseIO dbObject, Type frmType, bool externiIdm, bool pripojeniFenixII)
    {
      _nadpisPolozky = nadpisPolozky;
      _dbObject = dbObject;
      _frmType = frmType;
      _externiIdm = externiIdm;
      _pripojeniFenixII = pripojeniFenixII;
    }

    public ucAdministrace(string nadpisPolozky, ClassDatabaseIO dbObject, Type frmType)
    {
      _nadpisPolozky = nadpisPolozky;
      _dbObject = dbObject;
      _frmType = frmType;
    }

    public ucAdministrace(string nadpisPolozky, ClassDatabaseIO dbObject)
    {
      _nadpisPolozky = nadpisPolozky;
      _dbObject = dbObject;
    }

    public ucAdministrace(string nadpisPolozky, string programToRun)
    {
      _nadpisPolozky = nadpisPolozky;
      _programToRun = programToRun;
    }

    public ucAdministrace(string nadpisPolozky)
    {
      _nadpisPolozky = nadpisPolozky;
    }

    /// <summary>
    /// When testWebSluzby is true, Inicializuj runs the web service test first and then returns the
    /// info control.
    /// </summary>
    public ucAdministrace(string nadpisPolozky, bool testWebSluzby)
    {
      _nadpisPolozky = nadpisPolozky;
      _testWebSluzby = testWebSluzby;
    }

    /// <summary>
    /// Vrací nadpis položky
    /// </summary>
    public override string DejNadpisPolozky()
    {
      return _nadpisPolozky;
    }

    private void ZobrazitAplikaceWebovouSluzbouIdm()
    {
      String strText = "Stav služby WsIdm je: ";
      int iPocetApliaci = 0;
      AplikaceFenix1 af = new AplikaceFenix1();
      af.SeznamAplikaci();
      Mouse.OverrideCursor = Cursors.Wait;
      try
      {
        // The service address is read from the setting named KZR_UrlIdm, so a missing or wrong
        // value shows up as an exception caught below.
        Fenix1SauNastaveni sn = new Fenix1SauNastaveni();
        sn.AddToFilter(sn.GetColumnName("NazevPolozky"), "KZR_UrlIdm");
        sn.Select();
        String strUrlIdm = sn.Hodnota;

        // A new plain HTTP channel is built on each test; if any call below fails, the message
        // shows the status prefix followed only by the exception text.
        ChannelFactory<IAuthService> factory = new ChannelFactory<IAuthService>(new BasicHttpBinding(), new EndpointAddress(strUrlIdm));
        IAuthService wsIdm = factory.CreateChannel();
        ServiceInfoStatus ret = wsIdm.ServiceInfo();
        strText += "OK\n";
        strText += "Adresa web. služby WsIdm: " + strUrlIdm + System.Environment.NewLine + System.Environment.NewLine;
        strText += ret.Summary + System.Environment.NewLine + System.Environment.NewLine;

        strText += "Seznam aplikací Fenix:" + System.Environment.NewLine;
        foreach (Fenix1AplikaceInfo appInfo in wsIdm.SeznamAplikaci())
        {
          strText += appInfo.Nazev + " (id=" + appInfo.Id.ToString() + ")" + Environment.NewLine;
          iPocetApliaci++;
        }

        strText += System.Environment.NewLine + System.Environment.NewLine + "Počet aplikací: " + iPocetApliaci.ToString();
      }
      catch (Exception ex)
      {
        strText += ex.Message;
      }

      // This runs after both success and a caught exception, so the wait cursor is reset before
      // the message box appears.
      Mouse.OverrideCursor = Cursors.Arrow;
      MessageBox.Show(strText, "Test webové služby WsIdm");

    }

    /// <summary>
    /// Vrací instanci objektu usercontrolu
    /// </summary>
    public override UserControl Inicializuj()
    {
      if (_testWebSluzby)
      {
        ZobrazitAplikaceWebovouSluzbouIdm();
      }

      // A database object takes precedence over a window type, which takes precedence over a
      // program path; when none is set, the info control is returned directly.
      if (_dbObject != null)
      {
        return new ucList(_dbObject, _frmType, _externiIdm);
      }
      else if (_frmType != null)
      {
        object window;

        // Only these two window types receive externiIdm as a constructor argument; all others are
        // created through their parameterless constructor.
        if (_frmType.Name == "frmFenix1SpravaAplUziv" || _frmType.Name == "frmFenix1AutoLogin")
        {
          window = Activator.CreateInstance(_frmType, _externiIdm);
        }
        else
        {
          window = Activator.CreateInstance(_frmType);
        }

        // Only types whose direct base is Window or WindowBase are shown; ShowDialog blocks until
        // the window closes, and then the info control is returned.
        if (_frmType.BaseType == typeof(Window) || _frmType.BaseType == typeof(WindowBase))
        {
          (window as Window).Owner = frmMain.MainForm;
          (window as Window).Topmost = true;
          (window as Window).ShowDialog();

        }

      }
      else if (_programToRun != null)
      {
        RunExe();
      }
     
      return new ucInfo(_pripojeniFenixII);
    }

    private void RunExe()
    {
      ProcessStartInfo startInfoR = new ProcessStartInfo();

      string vstupniParametr = Syvafen.Core.Data.Instance.ActiveSession.VstupniParametr;
      string urlWiki = "https://docs.example/fenix/doc/cs/index.php?title=Administrace_-_U%C5%BEivatelsk%C3%A1_p%C5%99%C3%ADru%C4%8Dka";
      
      // An empty path stops here with a hint about configuring SAU.exe; a null path never reaches
      // this method because Inicializuj checks for it.
      if (String.IsNullOrEmpty(_programToRun))
      {
        MessageBox.Show("Cesta k souboru vybrané úlohy je prázdná." + System.Environment.NewLine + "Úlohu nelze spustit." + System.Environment.NewLine + System.Environment.NewLine + "Pokud spouštíte úlohu SAU, potom v úloze Konfigurace IDM a KZR vyberte cestu k souboru SAU.exe na záložce Ostatní." + System.Environment.NewLine, "Spuštění vybrané úlohy", MessageBoxButton.OK, MessageBoxImage.Asterisk);
        return;
      }

      // Any path containing wikidok opens the documentation address in urlWiki and runs no file.
      if (_programToRun.ToLower().IndexOf("wikidok") >= 0)
      {
        Process.Start(urlWiki);
        return;
      }

      // The session parameter is split at its first space and the rest is quoted, so abc def ghi
      // becomes abc "def ghi"; with no space, IndexOf returns -1 and the whole value is quoted.
      if (_programToRun.ToLower().IndexOf(@"sau.exe") >= 0 && vstupniParametr != null)
      {
        int indexAdd = vstupniParametr.IndexOf(" ");
        string newArgString = vstupniParametr.Substring(0, indexAdd + 1);
        newArgString += "\"" + vstupniParametr.Substring(indexAdd + 1) + "\"";
        startInfoR.Arguments = newArgString;
      }

      // Only an exact, case-insensitive nsau.exe lands here; it also matched the sau.exe check
      // above, so the same quoting is applied again.
      if (_programToRun.ToLower() == "nsau.exe")
      {
        startInfoR.FileName = _programToRun;
        if (vstupniParametr != null)
        {
          int indexAdd = vstupniParametr.IndexOf(" ");
          string newArgString = vstupniParametr.Substring(0, indexAdd + 1);
          newArgString += "\"" + vstupniParametr.Substring(indexAdd + 1) + "\"";
          startInfoR.Arguments = newArgString;
        }
      }
      else
      {
        startInfoR.FileName = _programToRun;
      }

      // Nejprve je zdrojový soubor prohledán
      // Je-li nalezen, je spuštěn

      FileInfo fi = new FileInfo(_programToRun);

      // A relative path resolves against the current working directory, so a bare file name must
      // exist there for the program to run.
      if (fi.Exists)
      {
        // With shell execution off, FileName is started as an executable rather than opened
        // through file associations, and WaitForExit later blocks until it ends.
        startInfoR.UseShellExecute = false;
        startInfoR.CreateNoWindow = false;
        Process proces = new Process();
        proces.StartInfo = startInfoR;
        try
        {
          proces.Start();
        }
        catch (Exception)
        {
          MessageBox.Show("cesta SAU.exe: " + startInfoR.FileName);
          return;
        }
        // Čeká na odezvu procecu
        proces.WaitForExit();
      }
      else
      {
        // Reached when no file exists at the resolved path; the message shows FileName and the
        // SAU.exe configuration hint.
        string strZprava = "Spustitelný soubor pro vybranou úlohu nebyl nalezen:." + System.Environment.NewLine;
        strZprava += "Soubor: " + startInfoR.FileName + System.Environment.NewLine + System.Environment.NewLine;
        strZprava += "Úlohu nelze spustit." + System.Environment.NewLine + System.Environment.NewLine + System.Environment.NewLine;
        strZprava += "Pokud spouštíte úlohu SAU, potom v úloze Konfigurace IDM a KZR vyberte cestu k souboru SAU.exe na záložce Ostatní." + System.Environment.NewLine;
        MessageBox.Show(strZprava, "Spuštění vybrané úlohy", MessageBoxButton.OK, MessageBoxImage.Asterisk);
      }

    }
  }
}

/*
 * Fills the info labels with the shared-storage and default IDM database connections, the
 * logged-in login, the process bitness, the config file name and whether external IDM control is
 * on. It relabels the product when the licence covers IDMFenixI but not IDMFenixII.
 */
using Syvafen.Core.Data;
using Syvafen.Core.License;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Presenters.Windows;
using System;
using System.Text;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;
using Syvafen.Core.Exceptions;
using Syvafen.Data;

namespace Syvafen.IDM.Client.UserControls
{
  /// <summary>
  /// Interaction logic for ucInfo.xaml
  /// </summary>
  public partial class ucInfo : UserControl
  {
    private SQLConfig _SQLConfig;
    private SQLConfig _SQLConfigIDM;

    public ucInfo(bool pripojeniFenixII)
    {
      InitializeComponent();

      // A failure creating either SQLConfig is rethrown as DataException with the original as
      // inner exception, so the control is never built with a missing config.
      try 
      {
        _SQLConfig = new SQLConfig(SQLConfig.enUloziste.CtiSpolecneSkladiste);
        _SQLConfigIDM = new SQLConfig(SQLConfig.enUloziste.DefaultEnum);
      } 
      catch(Exception awEx)
      {
        throw new DataException("Nepodařilo se navázat spojení s datovým uložištěm.", awEx); 
      }

      string db = _SQLConfig.Database;
      // Underscores are doubled because WPF Label content treats a single underscore as an
      // access-key marker: db_test would show as dbtest, while db__test shows db_test.
      if (db.IndexOf("_") >= 0)
      {
        StringBuilder reg = new StringBuilder(db);
        reg.Replace("_", "__");
        db = reg.ToString();
      }

      string dbIdm = _SQLConfigIDM.Database;
      if (dbIdm.IndexOf("_") >= 0)
      {
        StringBuilder reg = new StringBuilder(dbIdm);
        reg.Replace("_", "__");
        dbIdm = reg.ToString();
      }

      // The emptiness test uses the raw config values, not the escaped copy; the IDM label below
      // has no such test.
      if (_SQLConfig.Database == "" || _SQLConfig.Server == "")
      {
        labelInfoFenixI.Content = "Databáze pro Helios Fenix: nepřipojena";
      }
      else
      {
        labelInfoFenixI.Content = "Databáze pro Helios Fenix: " + db.ToLower() + " (server " + _SQLConfig.Server.ToLower() + "; uživatel: " + Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.Login + ")";
      }

      labelInfoIDM.Content = "Databáze pro IDM(HA): " + dbIdm.ToLower() + " (server " + _SQLConfigIDM.Server.ToLower() + "; uživatel: " + Core.Data.Instance.ActiveSession.PrihlasenyZamestnanec.Login + ")";
      labelInfoPlatformTarget.Content = "Platforma kompilace: " + MyAppPlatform();
      labelInfoConfigFile.Content = "Konfigurační soubor: " + _SQLConfig.ConfigFileName.ToString();

      bool jeExterniIdm = Common.JeZapnutoExterniIdm();
      lblInfoExterniIdm.Content = "Helios Fenix I je řízen externím IDM: " + (jeExterniIdm ? "ano" : "ne");

      //Zobrazovani verze podle licence
      if (LicenseHolder.IsFeatureLicensed(LicensedFeature.IDMFenixI) && !LicenseHolder.IsFeatureLicensed(LicensedFeature.IDMFenixII))
      {
        label1.Content = "Helios KZR";
      }
    }

    private string MyAppPlatform()
    {
      // IntPtr.Size is the pointer size of the running process, 8 bytes when it runs as 64-bit, so
      // this reports runtime bitness.
      if(IntPtr.Size == 8)
        return "x64";
      else
        return "x86";
    }
  }
}

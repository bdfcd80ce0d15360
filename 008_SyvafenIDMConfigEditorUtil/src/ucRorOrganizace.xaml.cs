/*
 * A WPF user control that lists organizations fetched through a web service, shows one in a detail
 * tab for editing, adds new ones in a separate tab, and deletes them. The service address is built
 * from PrezentacniServer, so that property must be set before the first load. zmenZobrazeni shows
 * one of three tabs (list, detail, add) according to _typZobrazeni, and the list view reloads the
 * grid each time it is shown. _OrgDetail holds the organization being edited or created; the
 * address dialogs and the chart configuration form write into it before a save copies the text
 * boxes onto it. Before leaving a tab, the form values are joined into a string and compared with
 * a snapshot, and UlozitZmenyOrganizace asks whether to discard unsaved changes.
 */
using Syvafen.Core.Data;
using Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor;
using System;
using System.Drawing.Imaging;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media;

namespace Syvafen.IDM.ConfigEditorUtil
{
  public partial class ucRorOrganizace : UserControl
  {
    /// <summary>
    /// Holds the TestPripojeniWs value copied from the RorOrganizace instance after each list load;
    /// the setter lets a caller overwrite it.
    /// </summary>
    public bool TestPripojeniWs
    {
      get { return _testPripojeniWs; }
      set { _testPripojeniWs = value; }
    }

    /// <summary>
    /// Read by zmenZobrazeni, which handles only Novy, Detail and Prehled; any other value leaves
    /// the tabs unchanged.
    /// </summary>
    private enTypZobrazeni _typZobrazeni;
    public enum enTypZobrazeni
    {
      Prehled,
      SubDetail,
      Detail,
      Novy,
      NovyUvazek,
      OpravneniFenixII
    }
    public struct Uloha
    {
      public string nazevTask;
      public string cestaTask;
      public string Hodiny;
      public string Minuty;
      public bool Existuje;
    }
    /// <summary>
    /// Organization behind the detail or add tab: naplnDetail stores the selected grid item here,
    /// and PridatNovouOrganizaci a fresh instance; address and configuration edits are written into
    /// this object.
    /// </summary>
    private RorOrganizace _OrgDetail;

    public string PrezentacniServer
    {
      get
      {
        return _prezentacniServer;
      }
      set
      {
        _prezentacniServer = value;
        _wsdlRor = _prezentacniServer + "/ROR.php?wsdl";
      }
    }
    private string _wsdlRor;
    private string _prezentacniServer;
    private bool _testPripojeniWs;

    /// <summary>
    /// Fills the grid from the web service through a temporary RorOrganizace that knows only the
    /// service address; only a WebException is caught and shown, and other exceptions propagate to
    /// the caller.
    /// </summary>
    public void NactiSeznamOrganizaciWsRor(string uploadSlozka)
    {
        RorOrganizace rorSeznamOrganizaci = new RorOrganizace();
        rorSeznamOrganizaci.OrgWsdlRor = _wsdlRor;
        // Assumes the application's main window is a MainWindow; otherwise mw is null and the next
        // line throws.
        MainWindow mw = Application.Current.MainWindow as MainWindow;
        // Recomputed from the configuration on each operation, so a change to DbUdajuRor applies
        // to the next call.
        _jePNT = (mw._appConfig.DbUdajuRor == "PNT") ? true : false;

        try
        {
          Cursor = System.Windows.Input.Cursors.Wait;
          dgOrganizace.ItemsSource = rorSeznamOrganizaci.SeznamOrganizaciWsRor(_jePNT, mw);
          Cursor = System.Windows.Input.Cursors.Arrow;
        }
        catch (System.Net.WebException ex)
        {
          Cursor = System.Windows.Input.Cursors.Arrow;
          // The message shows the whole exception text, including its stack trace.
          System.Windows.MessageBox.Show("Chyba: " + ex.ToString() + " ");
        }
        // Copied even after a caught WebException, so the property reports whatever the
        // RorOrganizace instance recorded during the attempt.
        _testPripojeniWs = rorSeznamOrganizaci.TestPripojeniWs;
    }
    
    /// <summary>
    /// Starts with only the list tab visible; the grid stays empty until NactiSeznamOrganizaciWsRor
    /// is called.
    /// </summary>
    public ucRorOrganizace()
    {
      InitializeComponent();

      tabAdd.Visibility = Visibility.Hidden;
      tabDetail.Visibility = Visibility.Hidden;
      txtDetailAdresa.Background = Brushes.White;

      // The same tooltip is assigned to the address labels on both the detail tab and the add tab.
      lblDetailAdresa1.ToolTip = lblNovyAdresa1.ToolTip = "tato adresa bude zobrazena v záhlaví ROR";
      btnNovaOrg.Visibility = Visibility.Visible;
    }
    
    /// <summary>
    /// Returns true when the caller must keep the user on the current tab. With no pending change
    /// it returns false at once. Otherwise it asks, with No as the default: Yes (leave without
    /// saving) gives false, and No gives true.
    /// </summary>
    private bool UlozitZmenyOrganizace()
    {
      bool ret = true;
      if (_jeZmenaHodnotKonfigurace)
      {
        var res = MessageBox.Show("Organizace byla změněna, ale nebyla dosud uložena." + System.Environment.NewLine + System.Environment.NewLine + "Skutečně nechcete opustit detail organizace bez uložení změn?",
                                  "Uložení změn organizace",
                                  MessageBoxButton.YesNo,
                                  MessageBoxImage.Question,
                                  MessageBoxResult.No);

        if (res == MessageBoxResult.Yes)
        {
          ret = false;
        }
        else
        {
          ret = true;
        }
      }
      else
      {
        return false;
      }
      return ret;
    }

    /// <summary>
    /// Leaves this control and returns to the main window's TabRor. It first works out whether the
    /// visible tab has unsaved edits. On the add tab, edits count only when both IČ and name are
    /// filled in, and the list tab never counts as changed.
    /// </summary>
    private void btnZpetNaZalozkuRorClick(object sender, RoutedEventArgs e)
    {
      if (tabAdd.IsSelected )
      {
        // _memHodnotyNovaOld stays an empty string because nothing in this class reassigns it, and
        // a snapshot always ends in "0" or "1". The two therefore always differ (e.g. IČ "123" and
        // name "X" give "123X0"), which leaves the emptiness test below to decide.
        NaplnitMemHodnotyOrgNovy(ref _memHodnotyNovaNew);
        if (_memHodnotyNovaOld != _memHodnotyNovaNew)
        {
          _jeZmenaHodnotKonfigurace = true;
        }
        if (string.IsNullOrEmpty(txtNovyOrgIC.Text.Trim()) || string.IsNullOrEmpty(txtNovyOrgNazev.Text.Trim()))
        {
          _jeZmenaHodnotKonfigurace = false;
        }
      }
      if (tabDetail.IsSelected )
      {
        NaplnitMemHodnotyOrgDetail(ref _memHodnotyDetailNew);
        if (_memHodnotyDetailOld != _memHodnotyDetailNew )
        {
          _jeZmenaHodnotKonfigurace = true;
        }
      }
      if (tabList.IsSelected)
      {
        _jeZmenaHodnotKonfigurace = false;
      }

      // Navigation happens only when there is nothing to keep or the user agreed to discard it;
      // the flag is cleared so the next visit starts clean.
      if (!(UlozitZmenyOrganizace()))
      {
        _jeZmenaHodnotKonfigurace = false;
        tabAdd.Visibility = Visibility.Hidden;
        tabDetail.Visibility = Visibility.Hidden;
        tabList.Visibility = Visibility.Visible;
        tabList.IsSelected = true;
        btnNovaOrg.Visibility = Visibility.Visible;

        MainWindow mw = Application.Current.MainWindow as MainWindow;
        // Re-enables main window controls that are presumably disabled while this control is in
        // use.
        mw.RadUlozisteSamostatne.IsEnabled = mw.RadUlozisteSpol.IsEnabled = true;
        mw.TabOstatni.IsEnabled = mw.BtnCopy.IsEnabled = mw.BtnUkoncit.IsEnabled = true;

        ItemCollection ic = mw.TabConfiguration.Items;

        TabItem  tabR = new TabItem();
        foreach (TabItem tabItem in ic)
        {
          // Every tab of the main configuration is shown except the three named here, which are
          // hidden.
          if (tabItem.Name != "TabRorOrganizace" && tabItem.Name != "TabSysTaskRor" && tabItem.Name != "TabFenixII")
          {
            tabItem.Visibility = Visibility.Visible;
          }
          else
          {
            tabItem.Visibility = Visibility.Hidden;
          }

          if (tabItem.Name == "TabRor")
          {
            tabR = tabItem;
          }
        }
        tabR.IsSelected = true;
      }
    }

    /// <summary>
    /// Prepares the add tab: it clears the ID, IČ and name boxes and switches tabs. It then gives
    /// _OrgDetail a new instance, which the address dialogs and the configuration form on that tab
    /// write into.
    /// </summary>
    private void PridatNovouOrganizaci()
    {
      txtNovyOrgIC.Text = txtNovyOrgId.Text = txtNovyOrgNazev.Text = string.Empty;
      _typZobrazeni = enTypZobrazeni.Novy;
      zmenZobrazeni();

      _OrgDetail = new RorOrganizace();

      txtNovyAdresa.Text = "";
    }

    private void btnPridat_Click(object sender, RoutedEventArgs e)
    {
      btnNovaOrg.Visibility = Visibility.Collapsed;
      PridatNovouOrganizaci();
    }

    /// <summary>
    /// Opens the detail of the double-clicked row. The add button is hidden even when no row is
    /// selected.
    /// </summary>
    private void OnGridRowDoubleClick(object sender, RoutedEventArgs e)
    {
      RorOrganizace org = (RorOrganizace)dgOrganizace.SelectedItem;
      if (org != null)
      {
        naplnDetail(org);
        // The snapshot is taken after naplnDetail has filled the boxes; taken earlier, it would
        // hold the previous organization's text and report a false change.
        NaplnitMemHodnotyOrgDetail(ref _memHodnotyDetailOld);
        _typZobrazeni = enTypZobrazeni.Detail;
        zmenZobrazeni();
      }
      btnNovaOrg.Visibility = Visibility.Collapsed;
    }

    /// <summary>
    /// Returns from the detail tab to the list. If the user chooses to stay, the flag is reset, and
    /// the next click recomputes it from the snapshots, so the prompt appears again.
    /// </summary>
    private void btnZpet_Click(object sender, RoutedEventArgs e)
    {
      NaplnitMemHodnotyOrgDetail(ref _memHodnotyDetailNew);
      if (_memHodnotyDetailOld != _memHodnotyDetailNew)
      {
        _jeZmenaHodnotKonfigurace = true;
      }
      if (!UlozitZmenyOrganizace())
      {
        _typZobrazeni = enTypZobrazeni.Prehled;
        zmenZobrazeni();
        btnNovaOrg.Visibility = Visibility.Visible;
      }
      else
      {
        _jeZmenaHodnotKonfigurace = false;
      }
    }
    
    /// <summary>
    /// Returns from the add tab. A form without IČ or name never prompts, because nothing in it can
    /// be saved.
    /// </summary>
    private void btnZpetNovy_Click(object sender, RoutedEventArgs e)
    {
      NaplnitMemHodnotyOrgNovy(ref _memHodnotyNovaNew);
      if (_memHodnotyNovaOld != _memHodnotyNovaNew)
      {
        _jeZmenaHodnotKonfigurace = true;
      }
      if (string.IsNullOrEmpty(txtNovyOrgIC.Text.Trim()) || string.IsNullOrEmpty(txtNovyOrgNazev.Text.Trim()) )
      {
        _jeZmenaHodnotKonfigurace = false;
      }

      if (!UlozitZmenyOrganizace())
      {
        _typZobrazeni = enTypZobrazeni.Prehled;
        zmenZobrazeni();
        btnNovaOrg.Visibility = Visibility.Visible;
      }
      else
      {
        _jeZmenaHodnotKonfigurace = false;
      }
    }

    /// <summary>
    /// Deletes the selected organization after a confirmation that defaults to No. The record is
    /// removed in two calls, in this order: through the web service by OrgId, then through Smazat
    /// with the PNT flag and the main window. The list is then reloaded.
    /// </summary>
    private void btnSmazat_Click(object sender, RoutedEventArgs e)
    {
      MainWindow mw = Application.Current.MainWindow as MainWindow;
      _jePNT = (mw._appConfig.DbUdajuRor == "PNT") ? true : false;
      RorOrganizace org = (RorOrganizace)dgOrganizace.SelectedItem;
      if (org != null)
      {
        if (MessageBox.Show("Skutečně smazat organizaci?",
                  "Smazání organizace",
                  MessageBoxButton.YesNo,
                  MessageBoxImage.Question,
                  MessageBoxResult.No) == MessageBoxResult.No
             )
        {
          return;
        }

        org.OrgWsdlRor = _wsdlRor;

        Cursor = System.Windows.Input.Cursors.Wait;
        // Also shows the wait cursor over any Windows Forms windows of the application.
        System.Windows.Forms.Application.UseWaitCursor = true;

        mw.Cursor = System.Windows.Input.Cursors.Wait;
        mw.ucRorOrganizace.Cursor = System.Windows.Input.Cursors.Wait;

        org.SmazatZaznamWsRor(org.OrgId);

        Cursor = System.Windows.Input.Cursors.Wait;
        System.Windows.Forms.Application.UseWaitCursor = true;

        mw.Cursor = System.Windows.Input.Cursors.Wait;
        mw.ucRorOrganizace.Cursor = System.Windows.Input.Cursors.Wait;


        org.Smazat(_jePNT, mw);
        _typZobrazeni = enTypZobrazeni.Prehled;
        zmenZobrazeni();

        Cursor = System.Windows.Input.Cursors.Arrow;
        System.Windows.Forms.Application.UseWaitCursor = false;
        mw.Cursor = System.Windows.Input.Cursors.Arrow;
      }
    }

    /// <summary>
    /// Same as a double-click on a row, but leaves the add button as it is.
    /// </summary>
    private void btnDetail_Click(object sender, RoutedEventArgs e)
    {
      RorOrganizace org = (RorOrganizace)dgOrganizace.SelectedItem;
      if (org != null)
      {
        naplnDetail(org);
        NaplnitMemHodnotyOrgDetail(ref _memHodnotyDetailOld);
        _typZobrazeni = enTypZobrazeni.Detail;
        zmenZobrazeni();
      }
    }

    /// <summary>
    /// Makes the given organization the current _OrgDetail and loads its logo from the service
    /// before copying its values into the detail boxes. OrgAdresy must not be null, because its
    /// Length is read.
    /// </summary>
    private void naplnDetail(RorOrganizace organizace)
    {
      if (organizace != null)
      {
        this._OrgDetail = organizace;
        _OrgDetail.OrgWsdlRor = _wsdlRor;
        Cursor = System.Windows.Input.Cursors.Wait;
        _OrgDetail.NacistLogoBase64(_OrgDetail.OrgId);
        Cursor = System.Windows.Input.Cursors.Arrow;

        txtDetailOrgId.Text = organizace.OrgId;
        txtDetailOrgNadrizId.Text = organizace.OrgIdNadrizena;
        txtDetailOrgNazev.Text = organizace.OrgNazev;
        txtDetailOrgIC.Text = organizace.OrgIco;
        checkDetailPublikovat.IsChecked = organizace.OrgPublikovat;

        // Only the first two addresses are displayed; entries from index 2 on are not shown.
        if (organizace.OrgAdresy.Length > 0)          
        {
          for (int i = 0; i < organizace.OrgAdresy.Length; i++)
          {
            if (i == 0)
            {
              txtDetailAdresa.Text = AdresaJedenRadek(i);
            }
            if (i == 1)
            {
              txtDetailAdresa2.Text = AdresaJedenRadek(i);
            }
          }
        }
        
        checkDetailNadrizena.IsChecked = organizace.JeNadrizena;
        txtDelitel.Text = organizace.OrgDelitel;

      }
    }

    /// <summary>
    /// Formats _OrgDetail.OrgAdresy[arrInd], not a passed object, as one line, so _OrgDetail must
    /// already point at the right organization. The result is empty when the entry is null or when
    /// Ulice, CisloEvidencni, CisloOrientacni, Obec and PSC are all null. Example: Ulice "A",
    /// CisloEvidencni "1", CisloPopisne "2", Obec "B", PSC "3" gives "A 1/2, B 3"; without
    /// CisloEvidencni it gives "A 2, B 3". CisloOrientacni never appears in the text.
    /// </summary>
    private string AdresaJedenRadek(int arrInd)
    {
      string adr = "";
      if (_OrgDetail.OrgAdresy[arrInd] == null || (_OrgDetail.OrgAdresy[arrInd].Ulice == null && _OrgDetail.OrgAdresy[arrInd].CisloEvidencni == null && _OrgDetail.OrgAdresy[arrInd].CisloOrientacni == null && _OrgDetail.OrgAdresy[arrInd].Obec == null && _OrgDetail.OrgAdresy[arrInd].PSC == null))
      {
        return adr;
      }
      if (_OrgDetail.OrgAdresy[arrInd] != null)
      {
        string evid = (string.IsNullOrEmpty(_OrgDetail.OrgAdresy[arrInd].CisloEvidencni)) ? "" : "/";
        adr = (_OrgDetail.OrgAdresy[arrInd].Ulice + " " + _OrgDetail.OrgAdresy[arrInd].CisloEvidencni + evid + _OrgDetail.OrgAdresy[arrInd].CisloPopisne);
        adr = adr + ", " + _OrgDetail.OrgAdresy[arrInd].Obec + " " + _OrgDetail.OrgAdresy[arrInd].PSC;
      }
      return adr;
    }
    
    /// <summary>
    /// Saves a new organization. The checks run in order: IČ and name required, IČ numeric, IČ not
    /// already present. Then the form values are copied onto _OrgDetail and sent to the service.
    /// </summary>
    private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
    {
      if ((txtNovyOrgIC.Text.Trim() == "") || (txtNovyOrgNazev.Text.Trim() == ""))
      {
        msgBoxWithDetails.ShowInformation("Nejsou zadány všechny údaje pro organizaci. Organizaci nelze uložit.", "Nejsou zadány všechny údaje pro organizaci.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
        return;
      }

      int iVal = 0;
      // Int32 parsing rejects IČ values above 2147483647 as non-numeric, and drops leading zeros
      // for the lookup: "00012345" is searched as 12345.
      if (!Int32.TryParse(txtNovyOrgIC.Text.Trim(), out iVal))
      {
        msgBoxWithDetails.ShowInformation("Zadané IČ organizace není číselné. Organizaci nelze uložit.", "Zadané IČ organizace není číselné.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
        return;
      }

      MainWindow mw = Application.Current.MainWindow as MainWindow;

      _jePNT = (mw._appConfig.DbUdajuRor == "PNT") ? true : false;

      RorOrganizace orgIco = new RorOrganizace(iVal, _jePNT, mw);
      // The constructor with an integer looks the IČ up; a non-null OrgIco means an organization
      // with it was found.
      if (orgIco.OrgIco != null)
      {
        msgBoxWithDetails.ShowInformation("Organizace se stejným IČ už existuje v konfigurační tabulce v db Fenix. Organizaci nelze uložit.", "Organizace se stejným IČ už existuje.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
        return;
      }

      RorOrganizace org = new RorOrganizace();

      // The new instance is replaced by _OrgDetail, so the values are written onto the object that
      // already holds the addresses and configuration entered on this tab.
      org = this._OrgDetail;
      org.OrgId = txtNovyOrgId.Text.Trim();
      org.OrgIdNadrizena = txtNovyIdOrgNadr.Text.Trim();
      org.OrgIco = txtNovyOrgIC.Text.Trim();
      org.OrgNazev = txtNovyOrgNazev.Text.Trim();
      org.OrgDelitel = txtDelitelNovaOrg.Text.Trim();
      org.OrgPublikovat = checkNovyPublikovat.IsChecked.Value;
      org.JeNadrizena = (checkNovyNadrizena.IsChecked.Value) ? true : false;
      org.OrgWsdlRor = _wsdlRor;

      // On a false result the add tab stays open with its values.
      if (!org.UlozitNovyZaznamWsRor(_jePNT, mw))
      {
        return;
      }

      _typZobrazeni = enTypZobrazeni.Prehled;
      // The next new organization opens the configuration form in new mode again.
      _prvniZobrazeniKonfiguraceNovaOrg = true;
      _jeZmenaHodnotKonfigurace = false;
      zmenZobrazeni();
    }

    /// <summary>
    /// Saves the detail tab into the grid's selected organization. The checks run in order: ID, IČ
    /// and name required; delitel required and at least 1000 (e.g. "999" is refused and "1000"
    /// passes); IČ at most 8 characters; ID not used by another organization; IČ numeric; IČ not
    /// used by another organization.
    /// </summary>
    private void btnDetailSave_Click(object sender, RoutedEventArgs e)
    {
      MainWindow mw = Application.Current.MainWindow as MainWindow;
      _jePNT = (mw._appConfig.DbUdajuRor == "PNT") ? true : false;

      RorOrganizace org = (RorOrganizace)dgOrganizace.SelectedItem;
      if (org != null)
      {

        if ((txtDetailOrgId.Text.Trim() == "") || (txtDetailOrgIC.Text.Trim() == "") || (txtDetailOrgNazev.Text.Trim() == ""))
        {
          msgBoxWithDetails.ShowInformation("Nejsou zadány všechny údaje pro organizaci. Organizaci nelze uložit.", "Nejsou zadány všechny údaje pro organizaci.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
          return;
        }
        if (txtDelitel.Text.Trim() == "")
        {
          msgBoxWithDetails.ShowInformation("Hodnota dělitele musí být zadána. Organizaci nelze uložit.", "Hodnota dělitele.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
          return;
        }
        if (Parser.IntegerTryParse(txtDelitel.Text.Trim()) < 1000)
        {
          msgBoxWithDetails.ShowInformation("Hodnota dělitele buď není číselná, nebo je menší než 1000.", "Hodnota dělitele.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
          return;
        }
        if ((txtDetailOrgIC.Text.Trim() != "") && (txtDetailOrgIC.Text.Trim().Length > 8))
        {
          msgBoxWithDetails.ShowInformation("IČ organizace musí mít max. 8 číslic. Organizaci nelze uložit.", "IČ organizace musí mít max. 8 číslic.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
          return;
        }


        RorOrganizace orgId = new RorOrganizace(txtDetailOrgId.Text.Trim(), _jePNT, mw);
        // A match is refused only when its ID differs from the ID originally loaded, so saving
        // without changing the ID passes.
        if (orgId.OrgId != null && orgId.OrgId != this._OrgDetail.OrgId)
        {
          msgBoxWithDetails.ShowInformation("Organizace se stejným identifikátorem už existuje v konfigurační tabulce v db Fenix. Organizaci nelze uložit.", "Organizace se stejným identifikátorem už existuje.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
          return;
        }


        int iVal = 0;
        if (!Int32.TryParse(txtDetailOrgIC.Text.Trim(), out iVal))
        {
          msgBoxWithDetails.ShowInformation("Zadané IČ organizace není číselné. Organizaci nelze uložit.", "Zadané IČ organizace není číselné.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
          return;
        }
        RorOrganizace orgIco = new RorOrganizace(iVal, _jePNT, mw);

        // This compares with _OrgDetail before the writes below; when org and _OrgDetail are the
        // same object, moving the writes earlier would make every match look like the organization
        // itself.
        if (orgIco.OrgIco != null  && orgIco.OrgIco != this._OrgDetail.OrgIco)
        {
          msgBoxWithDetails.ShowInformation("Organizace se stejným IČ už existuje v konfigurační tabulce v db Fenix. Organizaci nelze uložit.", "Organizace se stejným IČ už existuje.", msgBoxWithDetails.enIconStyle.Chyba, "Uložení organizace");
          return;
        }

        //poslat data zpet do objektu org
        org.OrgWsdlRor = _wsdlRor;

        org.OrgId = txtDetailOrgId.Text.Trim();
        org.OrgIdNadrizena = txtDetailOrgNadrizId.Text.Trim();
        org.OrgIco = txtDetailOrgIC.Text.Trim();
        org.OrgNazev = txtDetailOrgNazev.Text.Trim();
        org.OrgDelitel = txtDelitel.Text.Trim();
        org.JeNadrizena = (checkDetailNadrizena.IsChecked.Value) ? true : false;
        org.OrgPublikovat = (checkDetailPublikovat.IsChecked.Value) ? true : false;
        org.OrgCfg = _OrgDetail.OrgConfigArr[0];
        org.OrgCfg = _OrgDetail.OrgConfigArr[1];

        Cursor = System.Windows.Input.Cursors.Wait;
        org.UlozitZmenaZaznamWsRor(org.OrgId, _jePNT, mw);
        Cursor = System.Windows.Input.Cursors.Arrow;
        _typZobrazeni = enTypZobrazeni.Prehled;
        zmenZobrazeni();

        _jeZmenaHodnotKonfigurace = false;
        btnNovaOrg.Visibility = Visibility.Visible;
      }
    }

    /// <summary>
    /// Shows exactly one of the three tabs and selects it. The list case also reloads the grid from
    /// the service before selecting the tab.
    /// </summary>
    private void zmenZobrazeni()
    {
      if (_typZobrazeni == enTypZobrazeni.Novy)
      {
        tabDetail.Visibility = Visibility.Hidden;
        tabList.Visibility = Visibility.Hidden;
        tabAdd.Visibility = Visibility.Visible;
        tabAdd.IsSelected = true;
      }
      else if (_typZobrazeni == enTypZobrazeni.Detail)
      {
        tabAdd.Visibility = Visibility.Hidden;
        tabList.Visibility = Visibility.Hidden;
        tabDetail.Visibility = Visibility.Visible;
        tabDetail.IsSelected = true;
      }
      else if (_typZobrazeni == enTypZobrazeni.Prehled)
      {
        tabAdd.Visibility = Visibility.Hidden;
        tabDetail.Visibility = Visibility.Hidden;
        tabList.Visibility = Visibility.Visible;
        obnovDataGrid();
        tabList.IsSelected = true;
      }
    }

    /// <summary>
    /// Keeps only digits and control characters. The caret is put back at its old position, clamped
    /// to the new length, and the selection length is not restored. Both ID and IČ boxes use this
    /// handler, so IDs are numeric-only too.
    /// </summary>
    private void txtIco_KeyUp(object sender, System.Windows.Input.KeyEventArgs e)
    {
      // The handler expects a TextBox sender; any other sender gives null and the next line
      // throws.
      TextBox txtSender = sender as TextBox;
      int selectionStart = txtSender.SelectionStart;

      string strAllowed = string.Empty;

      foreach (char c in txtSender.Text.ToCharArray())
      {
        if (Char.IsDigit(c) || Char.IsControl(c))
        {
          strAllowed += c.ToString();
        }
      }
      txtSender.Text = strAllowed;

      txtSender.SelectionStart = selectionStart <= txtSender.Text.Length ? selectionStart : txtSender.Text.Length;
    }

    /// <summary>
    /// Reloads the grid with a fresh list from the service. It catches nothing, so exceptions from
    /// the call reach zmenZobrazeni and the handlers that called it.
    /// </summary>
    private void obnovDataGrid()
    {
      Cursor = System.Windows.Input.Cursors.Wait;
      MainWindow mw = Application.Current.MainWindow as MainWindow;
      mw.ucRorOrganizace.Cursor = System.Windows.Input.Cursors.Wait;

      _jePNT = (mw._appConfig.DbUdajuRor == "PNT") ? true : false;

      RorOrganizace rorSeznamOrganizaci = new RorOrganizace();
      rorSeznamOrganizaci.OrgWsdlRor = _wsdlRor;
      dgOrganizace.ItemsSource = rorSeznamOrganizaci.SeznamOrganizaciWsRor(_jePNT, mw);

      mw.ucRorOrganizace.Cursor = System.Windows.Input.Cursors.Arrow;
      Cursor = System.Windows.Input.Cursors.Arrow;

      _testPripojeniWs = rorSeznamOrganizaci.TestPripojeniWs;
    }

    private struct FormularAdresaX
    {
      public string Obec;
    }

    private void NaplnitFormularAdresy(frmRorOrgAdresa frm)
    {
    }

    /// <summary>
    /// Edits one address of _OrgDetail in a modal dialog; pcAdresy is 1-based, so 1 and 2 map to
    /// indexes 0 and 1. The values are copied back only when the dialog returns a non-empty Obec,
    /// so an address without a municipality is not taken over. OrgAdresy must have an entry at that
    /// index. The matching text box on the detail or add tab is then refreshed.
    /// </summary>
    private void ZobrazitFormularZmenaAdresy(int pcAdresy, bool jeNovaOrg = false)
    {
      int arrInd = pcAdresy - 1;
      frmRorOrgAdresa frm = new frmRorOrgAdresa( this._OrgDetail.OrgAdresy[arrInd] );
      frm.ShowDialog();
      if (!String.IsNullOrEmpty(frm.AdresaOrg.Obec))
      {
        this._OrgDetail.OrgAdresy[arrInd].Obec = frm.AdresaOrg.Obec;
        this._OrgDetail.OrgAdresy[arrInd].CastObce = frm.AdresaOrg.CastObce;
        this._OrgDetail.OrgAdresy[arrInd].CisloEvidencni = frm.AdresaOrg.CisloEvidencni;
        this._OrgDetail.OrgAdresy[arrInd].CisloOrientacni = frm.AdresaOrg.CisloOrientacni;
        this._OrgDetail.OrgAdresy[arrInd].CisloPopisne = frm.AdresaOrg.CisloPopisne;
        this._OrgDetail.OrgAdresy[arrInd].DodaciPosta = frm.AdresaOrg.DodaciPosta;
        this._OrgDetail.OrgAdresy[arrInd].MestskaCast = frm.AdresaOrg.MestskaCast;
        this._OrgDetail.OrgAdresy[arrInd].Okres = frm.AdresaOrg.Okres;
        this._OrgDetail.OrgAdresy[arrInd].POBox = frm.AdresaOrg.POBox;
        this._OrgDetail.OrgAdresy[arrInd].PSC = frm.AdresaOrg.PSC;
        this._OrgDetail.OrgAdresy[arrInd].Ulice = frm.AdresaOrg.Ulice;
        this._OrgDetail.OrgAdresy[arrInd].Zeme = frm.AdresaOrg.Zeme;
      }
      
      frm.Close();

      if (!jeNovaOrg)
      {
        if (arrInd == 0)
        {
          txtDetailAdresa.Text = AdresaJedenRadek(arrInd);
        }
        if (arrInd == 1)
        {
          txtDetailAdresa2.Text = AdresaJedenRadek(arrInd);
        }
      }
      else
      {
        if (arrInd == 0)
        {
          txtNovyAdresa.Text = AdresaJedenRadek(arrInd);
        }
        if (arrInd == 1)
        {
          txtNovyAdresa2.Text = AdresaJedenRadek(arrInd);
        }
      }
    }

    private void btnDetailPrvniAdresaZmena_Click(object sender, RoutedEventArgs e)
    {
      ZobrazitFormularZmenaAdresy(1);
    }

    private void btnDetailDruhaAdresaZmena_Click(object sender, RoutedEventArgs e)
    {
      ZobrazitFormularZmenaAdresy(2);
    }

    /// <summary>
    /// Marks the new organization as superior when the parent ID is empty or "0" after trimming;
    /// e.g. " 0 " checks the box and "15" clears it.
    /// </summary>
    private void txtNovyIdOrgNadr_TextChanged(object sender, TextChangedEventArgs e)
    {
      checkNovyNadrizena.IsChecked = false;
      if (txtNovyIdOrgNadr.Text.Trim() == "" || txtNovyIdOrgNadr.Text.Trim() == "0")
      {
        checkNovyNadrizena.IsChecked = true;
      }
    }

    private void btnNovyAdresa_Click(object sender, RoutedEventArgs e)
    {
      ZobrazitFormularZmenaAdresy(1, true);
    }

    private void btnNovyAdresa2_Click(object sender, RoutedEventArgs e)
    {
      ZobrazitFormularZmenaAdresy(2, true);
    }

    /// <summary>
    /// Replaces the first address of _OrgDetail with an empty object, discarding any address
    /// entered for slot 1; _OrgDetail must not be null here.
    /// </summary>
    private void tabAdd_MouseLeftButtonUp(object sender, MouseButtonEventArgs e)
    {
      _OrgDetail.OrgAdresy[0] = new GetOrganizationsResponseOrganizationAddress();
    }

    private void tabAdd_FocusableChanged(object sender, DependencyPropertyChangedEventArgs e)
    {
      _OrgDetail.OrgAdresy[0] = new GetOrganizationsResponseOrganizationAddress();
    }
    
    /// <summary>
    /// Opens the chart configuration form on _OrgDetail's logo, title, title style and
    /// configuration array. When it closes, the logo, the title and style from the form's text
    /// boxes, and each configuration tab's values are written back.
    /// </summary>
    private void UkazatFormularKonfiguraceZalozekRor(bool novaOrganizace = false)
    {
      string titulek = _OrgDetail.OrgMainTitle;
      string titulekStyl = _OrgDetail.OrgMainTitleStyle;
      frmRorGrafyKonfig frmKfgGraf = new frmRorGrafyKonfig( novaOrganizace, ref titulek, ref titulekStyl,_OrgDetail.OrgLogoBase64, _OrgDetail.OrgConfigArr);
      frmKfgGraf._base64ImageRepresentation = _OrgDetail.OrgLogoBase64;
      frmKfgGraf.ZobrazitObrazekBase64();
      frmKfgGraf.ShowDialog();
      _OrgDetail.OrgLogoBase64 = frmKfgGraf._base64ImageRepresentation;

      _OrgDetail.OrgMainTitle = frmKfgGraf.txtTitulek.Text;
      _OrgDetail.OrgMainTitleStyle = frmKfgGraf.txtTitulekStyl.Text;
      foreach (TabItem tabItem in frmKfgGraf.tabsZalozky.Items)
      {
        // The tab number is the text after the last space, e.g. header "X 3" gives 3 and index 2.
        // A header without a space is parsed whole, and tabs whose number is not positive are
        // skipped.
        int posDelimiter = Convert.ToString(tabItem.Header).LastIndexOf(" ");
        string poradiZalozky = Convert.ToString(tabItem.Header).Substring(posDelimiter + 1);
        int poradiKonfig = 0;
        if (Int32.TryParse(poradiZalozky, out poradiKonfig))
        {
          if (poradiKonfig > 0)
          {
            ucZalozkaKonfigGraf zalozka = (ucZalozkaKonfigGraf)tabItem.Content;
            _OrgDetail.OrgConfigArr[poradiKonfig - 1].ZalozkaName = zalozka.txtZalozkaNazev.Text.Trim();
            _OrgDetail.OrgConfigArr[poradiKonfig - 1].FakturyFlg = (zalozka.checkFakturyRozpad.IsChecked.Value) ? "1" : "0";
            _OrgDetail.OrgConfigArr[poradiKonfig - 1].GraphId = zalozka.txtGrafId.Text.Trim();
            _OrgDetail.OrgConfigArr[poradiKonfig - 1].GraphName = zalozka.txtGrafJmeno.Text.Trim();
            _OrgDetail.OrgConfigArr[poradiKonfig - 1].Speed = zalozka.txtGrafRychlostAnimace.Text.Trim();
            // Colors are read from text boxes named txtGrafBarva1, txtGrafBarva2 and so on inside
            // the tab; a missing box leaves that color unchanged.
            for (int i = 0; i < _OrgDetail.OrgConfigArr[poradiKonfig - 1].Color.Length; i++)
            {
              string barvaIdx = "txtGrafBarva" + (i + 1).ToString();

              TextBox txtBarva = (TextBox)zalozka.FindName(barvaIdx);

              if (txtBarva != null)
              {
                _OrgDetail.OrgConfigArr[poradiKonfig - 1].Color[i] = txtBarva.Text;
              }
            }
          }
        }
      }

      // Only sets the change flag; an unchanged form does not clear a change recorded earlier.
      if (frmKfgGraf.JeZmenaHodnot)
      {
        this._jeZmenaHodnotKonfigurace = true;
      }

      frmKfgGraf.Close();
    }

    /// <summary>
    /// Reloads the logo from the service before opening the form in edit mode, so the form shows
    /// the stored logo in place of any unsaved one held in _OrgDetail.
    /// </summary>
    private void btnDetailKonfigurace_Click(object sender, RoutedEventArgs e)
    {
      Cursor = System.Windows.Input.Cursors.Wait;
      this._OrgDetail.NacistLogoBase64(this._OrgDetail.OrgId);
      Cursor = System.Windows.Input.Cursors.Arrow;
      UkazatFormularKonfiguraceZalozekRor(false);
    }

    /// <summary>
    /// The first opening for a new organization passes true and later ones pass false, until a
    /// successful save resets the flag.
    /// </summary>
    private void btnNovyKonfigurace_Click(object sender, RoutedEventArgs e)
    {
      UkazatFormularKonfiguraceZalozekRor( _prvniZobrazeniKonfiguraceNovaOrg );
      _prvniZobrazeniKonfiguraceNovaOrg = false;
    }

    private void btnNovaOrg_Click(object sender, RoutedEventArgs e)
    {
      btnNovaOrg.Visibility = Visibility.Collapsed;
      PridatNovouOrganizaci();
    }


    private bool _prvniZobrazeniKonfiguraceNovaOrg = true;

    /// <summary>
    /// Snapshots built by the NaplnitMemHodnoty methods: "Old" when the tab is opened, "New" when
    /// the user tries to leave, compared as plain strings.
    /// </summary>
    private string _memHodnotyDetailOld;
    private string _memHodnotyDetailNew;
    private string _memHodnotyNovaOld = String.Empty;
    private string _memHodnotyNovaNew;

    /// <summary>
    /// Set by the snapshot comparisons and by the configuration form, and read by
    /// UlozitZmenyOrganizace to decide whether to ask before leaving.
    /// </summary>
    private bool _jeZmenaHodnotKonfigurace = false;

    /// <summary>
    /// The snapshot joins IČ, parent ID, name, both address lines and the publish flag; the
    /// organization ID, delitel and the superior flag are not part of the comparison.
    /// </summary>
    private void NaplnitMemHodnotyOrgDetail(ref string hodnoty)
    {
      hodnoty = string.Empty;
      hodnoty += txtDetailOrgIC.Text.Trim() + txtDetailOrgNadrizId.Text.Trim() + txtDetailOrgNazev.Text.Trim();
      hodnoty += txtDetailAdresa.Text.Trim() + txtDetailAdresa2.Text.Trim() + ((checkDetailPublikovat.IsChecked.Value) ? "1" : "0");
    }
    private void NaplnitMemHodnotyOrgNovy(ref string hodnoty)
    {
      hodnoty = string.Empty;
      hodnoty += txtNovyOrgIC.Text.Trim() + txtNovyIdOrgNadr.Text.Trim() + txtNovyOrgNazev.Text.Trim();
      hodnoty += txtNovyAdresa.Text.Trim() + txtNovyAdresa2.Text.Trim() + ((checkNovyPublikovat.IsChecked.Value) ? "1" : "0");
    }
    /// <summary>
    /// True when the configuration's DbUdajuRor equals "PNT"; it is passed to every RorOrganizace
    /// call that takes the main window.
    /// </summary>
    private bool _jePNT;
  }
}

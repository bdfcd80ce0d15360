/*
 * Drives one WPF panel for listing, creating, editing and invalidating OkruhPusobnosti records of
 * a single OVM, together with the PovereniPusobnosti entries and employees linked to each one. The
 * control switches modes by setting _typZobrazeni and calling zmenZobrazeni, which shows the tabs
 * for that mode. Event handlers change the mode, fill forms and reload grids through the Seznamy
 * list queries. Most detail, employee, audit and function handlers read _okruhPusobnostiDetail, so
 * that field must be set by the constructor or a row double-click before they run. _detailChanged
 * decides whether saving a function assignment creates a new object or updates the selected one.
 */
using Syvafen.Core.Data;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Data;
using Syvafen.ORS.Business;
using System;
using System.Collections.Generic;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using AuditLogExtended = Syvafen.Core.Business.AuditLog;

namespace Syvafen.IDM.Client.UserControls
{
  public partial class ucOkruhPusobnosti : UserControl
  {      
    /// <summary>
    /// Chooses the save path in UlozitPovereniPusobnosti: false creates a new PovereniPusobnosti,
    /// and true updates the one held in _povereniPusobnosti. OnGridRowListFunkceDoubleClick and
    /// btnDetailSave_Click set it, while btnFunkciPridat_Click and both form fills clear it.
    /// </summary>
    private bool _detailChanged;
    private IZamestnanec _prihlasenyZamestnanec;    
    /// <summary>
    /// Current mode read by zmenZobrazeni; handlers change it before redrawing.
    /// </summary>
    private enTypZobrazeni _typZobrazeni;
    /// <summary>
    /// Mode the control was created with; UserControl_Unloaded restores it so the next load starts
    /// in that mode.
    /// </summary>
    private enTypZobrazeni _defaultZobrazeni;
    /// <summary>
    /// Record shown in the detail or add form; the function, employee and audit queries take its
    /// IdOkruhPusobnosti and IdOrganizacniJednotka.
    /// </summary>
    private OkruhPusobnosti _okruhPusobnostiDetail;
    /// <summary>
    /// When true, zmenZobrazeni leaves the add-form org unit combo alone instead of reloading it
    /// with the first item selected.
    /// </summary>
    private bool _komboboxyNaplneno;
    private OVM _ovm;
    /// <summary>
    /// Assignment opened in SubDetail mode; btnZneplatnitPovereni_Click invalidates it, and
    /// UlozitPovereniPusobnosti updates it when _detailChanged is true.
    /// </summary>
    private PovereniPusobnosti _povereniPusobnosti;

    public ucOkruhPusobnosti(IZamestnanec prihlasenyZamestnanec, enTypZobrazeni typZobrazeni, OVM ovm, OkruhPusobnosti okruhPusobnosti)
    {
      InitializeComponent();

      _prihlasenyZamestnanec = prihlasenyZamestnanec;
      _typZobrazeni = typZobrazeni;
      _defaultZobrazeni = typZobrazeni;     
      _ovm = ovm;
      _komboboxyNaplneno = false;

      // A null record leaves every form empty; the mode is still applied on Loaded.
      if (okruhPusobnosti != null)
      {
        if (typZobrazeni == enTypZobrazeni.Detail)
        {
          naplnFormularDetail(okruhPusobnosti);
        }

        if (typZobrazeni == enTypZobrazeni.Novy)
        {
          naplnFormularNovy(okruhPusobnosti);
          // Set after the fill, so zmenZobrazeni on Loaded keeps the org unit just preselected
          // from the record.
          _komboboxyNaplneno = true;
        }
      }
    }

    private void UserControl_Loaded(object sender, RoutedEventArgs e)
    {      
      // Tabs are switched only once the control is loaded, not in the constructor.
      zmenZobrazeni();
    }

    private void UserControl_Unloaded(object sender, RoutedEventArgs e)
    {      
      _typZobrazeni = _defaultZobrazeni;
      zmenZobrazeni();
    }

    /// <summary>
    /// The list query takes the checkPlatneZaznamy state read at call time, together with the OVM
    /// id.
    /// </summary>
    private void refreshOkruhPusobnosti(bool zobrazitNeplatneZaznamy)
    {
      try
      {
        dgOkruhPusobnosti.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamOkruhuPusobnosti(_ovm.IdOVM, Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
      }
      catch (Exception ex)
      {
        // Query errors are shown to the user and the grid keeps its previous contents.
        msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
      }
    }

    private void refreshZamestnanceOkruhuPusobnosti(int idOkruhPusobnosti, bool zobrazitNeplatneZaznamy)
    {
      try
      {
        // Queries by _okruhPusobnostiDetail's id, so a detail record must already be set.
        var seznamUvazku = ORS.Data.Seznamy.DejSeznamUvazkuNaPovereniPusobnosti(_okruhPusobnostiDetail.IdOkruhPusobnosti, zobrazitNeplatneZaznamy);
        var seznamZaměstnanců = new List<Zamestnanec>();
        foreach (var itm in seznamUvazku)
        {
          // One Zamestnanec is built per returned row, so an employee with two rows appears twice
          // in the grid.
          var emp = new Zamestnanec(itm.IdZamestnanec);
          seznamZaměstnanců.Add(emp);          
        }

        dgSeznamZamestnanci.ItemsSource = seznamZaměstnanců;
      }
      catch (Exception ex)
      {
        msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
      }
    }

    private void refreshNavazaneFunkce(int idOkruhPusobnosti, bool zobrazitNeplatneZaznamy)
    {
      try
      {
        dgNavazaneFunkce.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamPovereniPusobnosti(zobrazitNeplatneZaznamy, idOkruhPusobnosti);
      }
      catch (Exception ex)
      {
        msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
      }
    }

    /// <summary>
    /// Objekt is only a type marker: its runtime type picks which list loads into kombo. idObjekt
    /// then picks the selection. With null or 0 the first item is selected, and with an org unit id
    /// of 12 at position 3 the index becomes 3. With no match, or for Funkce with a non-zero id,
    /// the selection is left as it is.
    /// </summary>
    private void NaplnDetailKomboBox(object Objekt, ComboBox kombo, int? idObjekt)
    {
      // naplni kombobox  tridou zadanou pres Objekt
      try
      {
        if (Objekt.GetType() == typeof(OrganizacniJednotka))
        {
          kombo.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamOrgJednotek(Convert.ToBoolean(checkPlatneZaznamy.IsChecked), _ovm.IdOVM, null, null, true);
        }

        if (Objekt.GetType() == typeof(Zamestnanec))
        {
          kombo.ItemsSource = Zamestnanec.GetListOfActiveEmployees();
        }

        if (Objekt.GetType() == typeof(ORS.Business.Funkce))
        {
          kombo.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamFunkci(Convert.ToBoolean(checkPlatneZaznamy.IsChecked), _ovm.IdOVM, idObjekt, null, null, false);
        }
      }
      catch (Exception ex)
      {
        // The cursor is reset here because callers set Wait before calling and would otherwise
        // leave it on during the error dialog.
        this.Cursor = Cursors.Arrow;
        msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
      }

      // The loop body never runs on an empty combo, so a 0 or null id then selects nothing.
      for (int i = 0; i < kombo.Items.Count; i++)
      {
        if (idObjekt == null || idObjekt == 0)
        {
          kombo.SelectedIndex = 0;
          return;
        }

        if (Objekt.GetType() == typeof(OrganizacniJednotka))
        {
          if (((OrganizacniJednotka)kombo.Items[i]).IdOrgJednotka == idObjekt)
          {
            kombo.SelectedIndex = i;
            return;
          }
        }

        if (Objekt.GetType() == typeof(Zamestnanec))
        {
          if (((Zamestnanec)kombo.Items[i]).IdZamestnanec == idObjekt)
          {
            kombo.SelectedIndex = i;
            return;
          }
        }
      }
    }

    /// <summary>
    /// Copies the record into the detail tab, preselects its org unit, clears _detailChanged and
    /// loads the audit log.
    /// </summary>
    private void naplnFormularDetail(OkruhPusobnosti okruhPusobnosti)
    {
      if (okruhPusobnosti != null)
      {
        _okruhPusobnostiDetail = okruhPusobnosti;
        txtDetailPopis.Text = _okruhPusobnostiDetail.Popis;
        dpDetaildOd.SelectedDate = _okruhPusobnostiDetail.PlatnostOd;
        txtDetailDuvodOd.Text = _okruhPusobnostiDetail.DuvodOd;
        dpDetailDo.SelectedDate = _okruhPusobnostiDetail.PlatnostDo;        
        txtDetailDuvodDo.Text = _okruhPusobnostiDetail.DuvodDo;

        this.Cursor = Cursors.Wait;
          // Must follow the assignment of _okruhPusobnostiDetail, because the audit refresh below
          // reads its id.
          NaplnDetailKomboBox(new OrganizacniJednotka(), cbDetailOrgJednotky, _okruhPusobnostiDetail.IdOrganizacniJednotka);
          _detailChanged = false;
          // Calls the handler directly with null arguments; it uses neither argument.
          btnRefreshAuditLog_Click(null, null);
        this.Cursor = Cursors.Arrow;
      }
    }

    /// <summary>
    /// Prefills the add tab from a template record, such as one passed in by a caller that already
    /// knows the org unit; Popis is not copied.
    /// </summary>
    private void naplnFormularNovy(OkruhPusobnosti okruhPusobnosti)
    {
      if (okruhPusobnosti != null)
      {
        _okruhPusobnostiDetail = okruhPusobnosti;
        dpAddPlatnostOd.SelectedDate = _okruhPusobnostiDetail.PlatnostOd;
        txtAddDuvodOd.Text = _okruhPusobnostiDetail.DuvodOd;
        dpAddPlatnostDo.SelectedDate = _okruhPusobnostiDetail.PlatnostDo;
        txtAddDuvodDo.Text = _okruhPusobnostiDetail.DuvodDo;

        this.Cursor = Cursors.Wait;
          NaplnDetailKomboBox(new OrganizacniJednotka(), cbAddOrgJednotky, _okruhPusobnostiDetail.IdOrganizacniJednotka);
          _detailChanged = false;
        this.Cursor = Cursors.Arrow;
      }
    }

    /// <summary>
    /// Loads a selected assignment into the function tab and keeps it for a later update or
    /// invalidation.
    /// </summary>
    private void naplnFormularPovereniPusobnosti( PovereniPusobnosti poverPusobnosti)
    {
      if ( poverPusobnosti != null)
      {
        _povereniPusobnosti = poverPusobnosti;
        dpAddPlatnostOdZf.SelectedDate = poverPusobnosti.PlatnostOd;
        dpAddPlatnostDoZf.SelectedDate = poverPusobnosti.PlatnostDo;
        txtAddDuvodOdZf.Text = poverPusobnosti.DuvodOd;
        txtAddDuvodDoZf.Text = poverPusobnosti.DuvodDo;

        // Lists the functions offered for the current okruh's org unit, passing the assignment's
        // own function so it can appear in the list that SetComboFunkce then searches.
        cbAddFunkce.ItemsSource = ORS.Data.Seznamy.DejSeznamFunkciProPovereniPusobnosti(_okruhPusobnostiDetail.IdOrganizacniJednotka, poverPusobnosti.IdOkruhPusobnosti, poverPusobnosti.IdFunkce, false);
      }
    }

    private void zmenZobrazeni()
    {
      // The employee tab stays visible in every mode.
      tabListZamestnanci.Visibility = Visibility.Visible;

      if (_typZobrazeni == enTypZobrazeni.Novy)
      {
        tabAddFci.Visibility = Visibility.Hidden;
        tabDetail.Visibility = Visibility.Hidden;
        tabList.Visibility = Visibility.Hidden;
        tabAuditLog.Visibility = Visibility.Hidden;
        tabAdd.Visibility = Visibility.Visible;

        // pokud je funkce volana z detailu orgjednotky, nechat predvybranou organizacni jednotku
        this.Cursor = Cursors.Wait;
          try
          {
            // The combo is reloaded with the first item only when no caller has prefilled it.
            if (!_komboboxyNaplneno)
            {
              NaplnDetailKomboBox(new OrganizacniJednotka(), cbAddOrgJednotky, 0);
            }
          }
          catch (Exception ex)
          {
            msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
          }

        this.Cursor = Cursors.Arrow;
        tabAdd.IsSelected = true;
        return;
      }

      if (_typZobrazeni == enTypZobrazeni.Detail)
      {
        tabAddFci.Visibility = Visibility.Hidden;
        tabAdd.Visibility = Visibility.Hidden;
        tabList.Visibility = Visibility.Hidden;

        tabDetail.Visibility = Visibility.Visible;
        tabAuditLog.Visibility = Visibility.Visible;

        // Org unit is read-only in the detail tab, so saving keeps the unit loaded by
        // naplnFormularDetail.
        cbDetailOrgJednotky.IsEnabled = false;

        tabDetail.IsSelected = true;
        return;
      }

      if (_typZobrazeni == enTypZobrazeni.Prehled)
      {
        tabAddFci.Visibility = Visibility.Hidden;
        tabAdd.Visibility = Visibility.Hidden;
        tabDetail.Visibility = Visibility.Hidden;
        tabAuditLog.Visibility = Visibility.Hidden;

        tabList.Visibility = Visibility.Visible;
        // Switching to the overview always reloads the list, which is how saves and invalidations
        // show up there.
        refreshOkruhPusobnosti(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        tabList.IsSelected = true;
        return;
      }

      if (_typZobrazeni == enTypZobrazeni.NovyUvazek)
      {
        tabAdd.Visibility = Visibility.Hidden;
        tabDetail.Visibility = Visibility.Hidden;
        tabAuditLog.Visibility = Visibility.Hidden;        
        tabList.Visibility = Visibility.Hidden;
        // A new assignment has nothing to invalidate, so the button is removed from the layout.
        btnZneplatnitPovereni.Visibility = Visibility.Collapsed;   

        tabAddFci.Visibility = Visibility.Visible;
        // Offers functions for the current okruh's org unit with no function preselected.
        cbAddFunkce.ItemsSource = ORS.Data.Seznamy.DejSeznamFunkciProPovereniPusobnosti(_okruhPusobnostiDetail.IdOrganizacniJednotka, _okruhPusobnostiDetail.IdOkruhPusobnosti, null, true);
        tabAddFci.IsSelected = true;
      }

      if (_typZobrazeni == enTypZobrazeni.SubDetail)
      {
        tabAdd.Visibility = Visibility.Hidden;        
        tabDetail.Visibility = Visibility.Hidden;
        tabAuditLog.Visibility = Visibility.Hidden;
        tabList.Visibility = Visibility.Hidden;

        tabAddFci.Visibility = Visibility.Visible;     
        btnZneplatnitPovereni.Visibility = Visibility.Visible;     

        // The same tab serves both adding and viewing an assignment; only SubDetail sets this
        // header.
        tabAddFci.Header = "Detail poveření";
        // Casts the selected grid row directly; the only caller, OnGridRowListFunkceDoubleClick,
        // returns early when nothing is selected.
        naplnFormularPovereniPusobnosti((PovereniPusobnosti)dgNavazaneFunkce.SelectedItem);        
        SetComboFunkce(cbAddFunkce, ((PovereniPusobnosti)dgNavazaneFunkce.SelectedItem).Funkce.IdFunkce, typeof(ORS.Business.Funkce));
        tabAddFci.IsSelected = true;
      }
    }

    /// <summary>
    /// Linear search by IdFunkce; every item must be a Funkce. With no match the selection is
    /// unchanged.
    /// </summary>
    private void SetComboFunkce(ComboBox kombo, int idObject, Type objType)
    {
      for (int i = 0; i < kombo.Items.Count; i++)
      {
        if (((ORS.Business.Funkce)kombo.Items[i]).IdFunkce == idObject)
        {
          kombo.SelectedIndex = i;
          return;
        }
      }
    }

    /// <summary>
    /// The order matters: naplnFormularDetail sets _okruhPusobnostiDetail, and the two refreshes
    /// below depend on it.
    /// </summary>
    private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
    {
      OkruhPusobnosti item = (OkruhPusobnosti)dgOkruhPusobnosti.SelectedItem;

      // A double-click on an empty area gives no selected item and sends the user back to the
      // list.
      if (item != null)
      {
        _typZobrazeni = enTypZobrazeni.Detail;
        zmenZobrazeni();
        naplnFormularDetail(item);
        refreshNavazaneFunkce(item.IdOkruhPusobnosti, Convert.ToBoolean(checkDetailOrgJednotkyPlatneZaznamy.IsChecked));
        refreshZamestnanceOkruhuPusobnosti(item.IdOkruhPusobnosti, Convert.ToBoolean(checkDetailOrgJednotkyPlatneZaznamy.IsChecked));

        tabDetail.IsEnabled = true;
        tabDetail.IsSelected = true;
        e.Handled = true;
      }
      else
      {
        tabDetail.IsEnabled = false;
        tabDetail.IsSelected = false;
        tabList.IsSelected = true;
      }
    }

    private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
    {
      this.Cursor = Cursors.Wait;
      refreshOkruhPusobnosti(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
      this.Cursor = Cursors.Arrow;
    }

    private void btnObnovit_Click(object sender, RoutedEventArgs e)
    {
      this.Cursor = Cursors.Wait;
      refreshOkruhPusobnosti(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
      this.Cursor = Cursors.Arrow;
    }

    private void btnPridatOkruhPusobnosti_Click(object sender, RoutedEventArgs e)
    {
      // Clearing the flag makes zmenZobrazeni reload the org unit combo with the first entry.
      _komboboxyNaplneno = false;
      // Re-enabled because a caller may have prefilled and locked the unit.
      cbAddOrgJednotky.IsEnabled = true;
      _typZobrazeni = enTypZobrazeni.Novy;
      zmenZobrazeni();
    }

    private void btnPridat_Click(object sender, RoutedEventArgs e)
    {
      MessageBox.Show("Okruh působnosti může mít k sobě pouze 1 organizační jednotku", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Asterisk);
    }

    private void btnPridatZamestnanec_Click(object sender, RoutedEventArgs e)
    {
      MessageBox.Show("Okruh působnosti může mít k sobě pouze 1 zaměstnance", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Asterisk);
    }
    

    private void cbDetailUmisteniTyp_SelectionChanged(object sender, RoutedEventArgs e)
    {
      this.Cursor = Cursors.Wait;      
      this.Cursor = Cursors.Arrow;
    }

    private void btnZpet_Click(object sender, RoutedEventArgs e)
    {
      _typZobrazeni = enTypZobrazeni.Prehled;
      zmenZobrazeni();
    }

    /// <summary>
    /// Validates the org unit, copies the detail fields into the record, saves it and returns to
    /// the refreshed overview.
    /// </summary>
    private void btnDetailSave_Click(object sender, RoutedEventArgs e)
    {
      _detailChanged = true;

      try
      {
        if (_okruhPusobnostiDetail != null)
        {
          // An empty combo or no selection both count as id 0, which stops the save.
          int idOrgJednotka = (cbDetailOrgJednotky.Items.Count == 0 || cbDetailOrgJednotky.SelectedItem == null ? 0 : ((OrganizacniJednotka)cbDetailOrgJednotky.SelectedItem).IdOrgJednotka);
              if (idOrgJednotka == 0)
              {             
                MessageBox.Show("Organizační jednotka musí být vybrána", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                return;
              }

          _okruhPusobnostiDetail.IdOrganizacniJednotka = idOrgJednotka;
          _okruhPusobnostiDetail.PlatnostOd = dpDetaildOd.SelectedDate;
          _okruhPusobnostiDetail.DuvodOd = txtDetailDuvodOd.Text;
          _okruhPusobnostiDetail.PlatnostDo = dpDetailDo.SelectedDate;
          _okruhPusobnostiDetail.DuvodDo = txtDetailDuvodDo.Text;
          _okruhPusobnostiDetail.Popis = txtDetailPopis.Text;
          
          // Ulozit errors are caught below; the user stays on the detail tab.
          _okruhPusobnostiDetail.Ulozit();

          // Returning through btnZpet_Click reloads the overview list.
          this.btnZpet_Click(this, e);
          e.Handled = true;
        }
      }
      catch (Exception ex)
      {
        msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
      }
    }

    /// <summary>
    /// Reloads both detail grids with the detail checkbox state.
    /// </summary>
    private void checkDetailOrgJednotkyPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
    {
      this.Cursor = Cursors.Wait;
      refreshNavazaneFunkce(_okruhPusobnostiDetail.IdOkruhPusobnosti, Convert.ToBoolean(checkDetailOrgJednotkyPlatneZaznamy.IsChecked));
      refreshZamestnanceOkruhuPusobnosti(_okruhPusobnostiDetail.IdOkruhPusobnosti, Convert.ToBoolean(checkDetailOrgJednotkyPlatneZaznamy.IsChecked));
      this.Cursor = Cursors.Arrow;
    }

    private void btnDetailFunkceObnovit_Click(object sender, RoutedEventArgs e)
    {      
      this.Cursor = Cursors.Wait;      
      refreshNavazaneFunkce(_okruhPusobnostiDetail.IdOkruhPusobnosti, Convert.ToBoolean(checkDetailOrgJednotkyPlatneZaznamy.IsChecked));
      this.Cursor = Cursors.Arrow;
    }


    private void btnDetailOrgJednotkaPridat_Click(object sender, RoutedEventArgs e)
    {
      MessageBox.Show("Okruh působnosti může mít k sobě pouze 1 organizační jednotku", "Upozornění", MessageBoxButton.OK, MessageBoxImage.Asterisk);
    }

    /// <summary>
    /// Loads audit entries for class OkruhPusobnosti and the current record id; callers must have
    /// set _okruhPusobnostiDetail.
    /// </summary>
    private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
    {
      this.Cursor = Cursors.Wait;
      try
      {
        dgAuditLog.ItemsSource = Seznamy.DejAuditLog(enTrida.OkruhPusobnosti, _okruhPusobnostiDetail.IdOkruhPusobnosti);     
      }
      catch (Exception ex)
      {
        // The cursor is reset before the dialog so it does not stay in the wait state while the
        // message is open.
        this.Cursor = Cursors.Arrow;
        msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
      }        
      this.Cursor = Cursors.Arrow;
    }

    private void cbAddUmisteniTyp_SelectionChanged(object sender, RoutedEventArgs e)
    {      
    }

    /// <summary>
    /// Builds a new record from the add tab, rejects it without an org unit, saves it, clears the
    /// form and returns to the overview.
    /// </summary>
    private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
    {
      try
      {
        OkruhPusobnosti news = new OkruhPusobnosti();
              
        news.Popis = txtAddPopis.Text;
        news.IdOrganizacniJednotka = (cbAddOrgJednotky.Items.Count == 0 || cbAddOrgJednotky.SelectedItem == null ? 0 : ((OrganizacniJednotka)cbAddOrgJednotky.SelectedItem).IdOrgJednotka);
              if (news.IdOrganizacniJednotka == 0)
              {             
                MessageBox.Show("Organizační jednotka musí být vybrána", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                return;
              }
        news.PlatnostOd = dpAddPlatnostOd.SelectedDate;
        news.DuvodOd = txtAddDuvodOd.Text;
        news.PlatnostDo = dpAddPlatnostDo.SelectedDate;
        news.DuvodDo = txtAddDuvodDo.Text;

        news.Ulozit();

        // The fields are cleared only after a successful save, so a failed Ulozit keeps the user's
        // input.
        dpAddPlatnostOd.SelectedDate = null;
        dpAddPlatnostDo.SelectedDate = null;
        txtAddPopis.Clear();        
        txtAddDuvodOd.Clear();        
        txtAddDuvodDo.Clear();        


        cbAddOrgJednotky.SelectedIndex = 0;       
        this.btnZpet_Click(this, e);
        e.Handled = true;
      }
      catch (Exception ex)
      {
        msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
      }
    }

    private void btnObnovitZamestnanci_Click(object sender, RoutedEventArgs e)
    {
      refreshZamestnanceOkruhuPusobnosti(_okruhPusobnostiDetail.IdOkruhPusobnosti, Convert.ToBoolean(checkDetailOrgJednotkyPlatneZaznamy.IsChecked));
    }

    /// <summary>
    /// Reads the detail checkbox rather than a checkbox of its own.
    /// </summary>
    private void checkPlatneZaznamyZamestnanci_Checked(object sender, RoutedEventArgs e)
    {
      refreshZamestnanceOkruhuPusobnosti(_okruhPusobnostiDetail.IdOkruhPusobnosti, Convert.ToBoolean(checkDetailOrgJednotkyPlatneZaznamy.IsChecked));
    }

    /// <summary>
    /// Invalidates the open record and shows the refreshed overview.
    /// </summary>
    private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
    {
      _okruhPusobnostiDetail.Zneplatnit();      
      _typZobrazeni = enTypZobrazeni.Prehled;
      zmenZobrazeni();
    }

    /// <summary>
    /// _povereniPusobnosti was set when the assignment opened in SubDetail mode.
    /// </summary>
    private void btnZneplatnitPovereni_Click(object sender, RoutedEventArgs e)
    {
      _povereniPusobnosti.Zneplatnit();      
      _typZobrazeni = enTypZobrazeni.Detail;
      zmenZobrazeni();
      // Detail mode does not reload grids itself, so the function list is refreshed explicitly.
      btnDetailFunkceObnovit_Click(this, e);
      e.Handled = true;
    }

    private void btnFunkciPridat_Click(object sender, RoutedEventArgs e)
    {      
      // Clearing the flag makes the next save create a new assignment instead of updating the last
      // one opened.
      _detailChanged = false;
      // load list of jobs with the possibility of add function of which we have to get info about the matching value of org type
      _typZobrazeni = enTypZobrazeni.NovyUvazek;
      zmenZobrazeni();
    }

    private void btnFunkciSmazat_Click(object sender, RoutedEventArgs e)
    {
      // Employee rows come from assignments, so they are reloaded only after a deletion.
      if (dgNavazaneFunkce.SelectedItem != null)
      {
        ((PovereniPusobnosti)dgNavazaneFunkce.SelectedItem).Smazat();
        refreshZamestnanceOkruhuPusobnosti(_okruhPusobnostiDetail.IdOkruhPusobnosti, Convert.ToBoolean(checkDetailOrgJednotkyPlatneZaznamy.IsChecked));
      }
      // The function grid is refreshed even when nothing was selected.
      btnDetailFunkceObnovit_Click(this, e);
      e.Handled = true;
    }

    private void btnZpetDetail_Click(object sender, RoutedEventArgs e)
    {
      refreshNavazaneFunkce(_okruhPusobnostiDetail.IdOkruhPusobnosti, Convert.ToBoolean(checkDetailOrgJednotkyPlatneZaznamy.IsChecked));
      _typZobrazeni = enTypZobrazeni.Detail;
      zmenZobrazeni();
    }

    private void OnGridRowListFunkceDoubleClick(object sender, RoutedEventArgs e)
    {
      // This guard is required because SubDetail mode casts SelectedItem without checking it.
      if (dgNavazaneFunkce.SelectedItem == null)
      {
        return;
      }
      // Marks the save as an update of the assignment that SubDetail loads into
      // _povereniPusobnosti.
      _detailChanged = true;
      _typZobrazeni = enTypZobrazeni.SubDetail;
      zmenZobrazeni();
    }

    private void btnPridatFunkci_Click(object sender, RoutedEventArgs e)
    {
      // The view changes and grids reload only after a successful save; on failure the form stays
      // as entered.
      if (UlozitPovereniPusobnosti())
      {
        _typZobrazeni = enTypZobrazeni.Detail;
        zmenZobrazeni();
        refreshZamestnanceOkruhuPusobnosti(_okruhPusobnostiDetail.IdOkruhPusobnosti, Convert.ToBoolean(checkDetailOrgJednotkyPlatneZaznamy.IsChecked));
        btnDetailFunkceObnovit_Click(this, e);
        e.Handled = true;
      }
    }

    /// <summary>
    /// Returns false without a message when no functions are offered, returns false with a message
    /// when none is selected, and returns false after showing any save error.
    /// </summary>
    private bool UlozitPovereniPusobnosti()
    {

      try
      {
        if (cbAddFunkce.Items.Count == 0)
        { return false; }

              if (cbAddFunkce.Items.Count != 0 && cbAddFunkce.SelectedItem == null)
              {             
                MessageBox.Show("Funkce musí být vybrána", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                return false;
              }

        //create new PovereniPusobnosti object when new is requested, otherwise update a selected object
        if (!_detailChanged) { _povereniPusobnosti = new PovereniPusobnosti(); } 
   
        // With _detailChanged true this rewrites the assignment loaded in SubDetail, including its
        // function.
        _povereniPusobnosti.IdFunkce = ((ORS.Business.Funkce)cbAddFunkce.SelectedItem).IdFunkce;
        _povereniPusobnosti.IdOkruhPusobnosti = _okruhPusobnostiDetail.IdOkruhPusobnosti;
        _povereniPusobnosti.PlatnostOd = dpAddPlatnostOdZf.SelectedDate;
        _povereniPusobnosti.DuvodOd = txtAddDuvodOdZf.Text;
        _povereniPusobnosti.PlatnostDo = dpAddPlatnostDoZf.SelectedDate;
        _povereniPusobnosti.DuvodDo = txtAddDuvodDoZf.Text;

        _povereniPusobnosti.Ulozit();

        dpAddPlatnostOdZf.SelectedDate = null;
        dpAddPlatnostDoZf.SelectedDate = null;
        txtAddDuvodOdZf.Clear();
        txtAddDuvodDoZf.Clear();

        // The form is reset only after Ulozit succeeds.
        cbAddFunkce.SelectedIndex = 0;      

        // return to the detail of Okruh pusobnosti

        return true;
      }

      catch (Exception ex)
      {
        msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
        return false;
      }
    }
  }
}

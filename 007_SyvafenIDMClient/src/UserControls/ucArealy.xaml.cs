/*
 * Lists, creates, edits and invalidates areal records of one OVM in a tabbed WPF control, showing
 * only the tabs that belong to the mode held in _typZobrazeni. The constructor only stores the
 * mode, OVM, optional areal and structure id; Loaded then fills the detail, if an areal was given,
 * and calls zmenZobrazeni to show the starting tabs. Each button or double-click handler sets the
 * mode and calls zmenZobrazeni; saving and invalidating fall back to overview mode. _arealDetail
 * is the shared current record: naplnDetail sets it, and the save, building, audit log and
 * invalidate handlers read it. Opening or adding a building replaces this whole control in its
 * parent DockPanel with ucBudovy.
 */
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Data;
using Syvafen.ORS.Business;
using Syvafen.ORS.Properties;
using System;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

namespace Syvafen.IDM.Client.UserControls {
  /// <summary>
  /// Interaction logic for ucArealy.xaml
  /// </summary>
  public partial class ucArealy : UserControl {

    #region [ Private Property ]

    /// <summary>
    /// Current mode, changed by the handlers and read by zmenZobrazeni to pick which tabs are
    /// visible.
    /// </summary>
    private enTypZobrazeni _typZobrazeni;
    /// <summary>
    /// Mode given at construction; Unloaded restores it so a reloaded control starts in the same
    /// mode.
    /// </summary>
    private enTypZobrazeni _defaultZobrazeni;
    /// <summary>
    /// Record edited in the detail tab. It stays null until the constructor receives an areal or a
    /// row is opened, and the building, audit log and invalidate handlers dereference it.
    /// </summary>
    private Areal _arealDetail;
    private Syvafen.IDM.Business.OVM _ovm;
    private Boolean _vratitZpetNaDetail;
    /// <summary>
    /// When set, overview mode leaves this control for the structure view instead of the list, and
    /// the id is passed on when a building is opened.
    /// </summary>
    private Int32? _strukturaId;

    #endregion

    #region [ Public Method ]

    /// <summary>
    /// Vytvoření ovládacího prvku
    /// </summary>
    /// <param name="typZobrazeni"></param>
    /// <param name="ovm"></param>
    /// <param name="areal"></param>
    public ucArealy(enTypZobrazeni typZobrazeni, Syvafen.IDM.Business.OVM ovm, Areal areal, Boolean zpetNaDetail, Int32? strukturaId = null) {
      // Captions can be set only after InitializeComponent has created the named elements.
      InitializeComponent();
      naplnTexty();
      this._typZobrazeni = typZobrazeni;
      this._defaultZobrazeni = typZobrazeni;
      this._ovm = ovm;
      this._vratitZpetNaDetail = zpetNaDetail;
      // A null areal leaves _arealDetail unset, so Loaded skips naplnDetail.
      if (areal != null) {
        this._arealDetail = areal;
      }
      this._strukturaId = strukturaId;
    }

    #endregion

    #region [ Private Method ]

    /// <summary>
    /// Fills captions from resources; the add and detail forms share the same label texts.
    /// </summary>
    private void naplnTexty() {
      lblTitle.Content = Properties.Resources.ucArealNadpis;
      tabList.Header = Properties.Resources.ucArealTabSeznam;
      tabAdd.Header = Properties.Resources.ucArealTabPridat;
      tabDetail.Header = Properties.Resources.ucArealTabDetail;
      tabAuditLog.Header = Properties.Resources.ucTabAuditLog;

      lblAddNazev.Content = Syvafen.ORS.Properties.Resources.DetailNazev;
      lblDetailNazev.Content = Syvafen.ORS.Properties.Resources.DetailNazev;
      lblAddOznaceni.Content = Syvafen.ORS.Properties.Resources.DetailOznaceni;
      lblDetailOznaceni.Content = Syvafen.ORS.Properties.Resources.DetailOznaceni;
      lblAddPopis.Content = Syvafen.ORS.Properties.Resources.DetailPopis;
      lblDetailPopis.Content = Syvafen.ORS.Properties.Resources.DetailPopis;
      lblAddAdresa.Content = Syvafen.ORS.Properties.Resources.DetailAdresa;
      lblDetailAdresa.Content = Syvafen.ORS.Properties.Resources.DetailAdresa;
      lblAddPlatnostOd.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostOd;
      lblDetailPlatnostOd.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostOd;
      lblAddPlatnostDo.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostDo;
      lblDetailPlatnostDo.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostDo;
      lblAddDuvodOd.Content = Syvafen.ORS.Properties.Resources.DetailDuvodOd;
      lblDetailDuvodOd.Content = Syvafen.ORS.Properties.Resources.DetailDuvodOd;
      lblAddDuvodDo.Content = Syvafen.ORS.Properties.Resources.DetailDuvodDo;
      lblDetailDuvodDo.Content = Syvafen.ORS.Properties.Resources.DetailDuvodDo;

      checkPlatneZaznamy.Content = Syvafen.IDM.Client.Properties.Resources.ZobrazitNeplatneZaznamy;
      checkDetailBudovyPlatneZaznamy.Content = Syvafen.IDM.Client.Properties.Resources.ZobrazitNeplatneZaznamy;
      tabBudovy.Header = Syvafen.ORS.Properties.Resources.BudovaMn;
    }

    private void refreshArealy(Boolean zobrazitNeplatneZaznamy) {
      // Reloads the list for this OVM; the flag comes from the checkbox captioned with
      // ZobrazitNeplatneZaznamy and decides whether invalid records are listed.
      dgArealy.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamArealu(zobrazitNeplatneZaznamy, _ovm.IdOVM, false);
    }

    private void refreshBudovy(Int32 idAreal, Boolean zobrazitNeplatneZaznamy) {
      // Lists buildings of the given areal within this OVM, with the same invalid-records flag.
      dgBudovy.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamBudov(zobrazitNeplatneZaznamy, _ovm.IdOVM, idAreal, false);
    }

    private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e) {
      // Opens the double-clicked row: mode first, then the form and building list, so the detail
      // tab is selected when it is filled.
      Areal areal = (Areal)dgArealy.SelectedItem;
      if (areal != null) {
        _typZobrazeni = enTypZobrazeni.Detail;
        zmenZobrazeni();
        naplnDetail(areal);
        refreshBudovy(areal.IdAreal, Convert.ToBoolean(checkDetailBudovyPlatneZaznamy.IsChecked));
        // Marks the double-click as handled so it does not bubble further.
        e.Handled = true;
      }
    }

    /// <summary>
    /// Replaces this control with the building detail. The parent must be a DockPanel, because the
    /// result of the cast is used without a check.
    /// </summary>
    private void OnBudovyGridRowDoubleClick(object sender, MouseButtonEventArgs e) {
      Budova budova = (Budova)dgBudovy.SelectedItem;
      if (budova != null) {
        DockPanel oDockPanel = this.Parent as DockPanel;
        oDockPanel.Children.Clear();
        oDockPanel.Children.Add(new ucBudovy(enTypZobrazeni.Detail, _ovm, budova, true, this._strukturaId));
      }
    }

    private void btnDetailSave_Click(object sender, RoutedEventArgs e) {
      // Does nothing unless a record is loaded. An empty name shows an error and keeps the form
      // open unsaved.
      if (_arealDetail != null) {
        if (String.IsNullOrEmpty(txtDetailNazev.Text)) {
          MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Error);
          return;
        }
        _arealDetail.Nazev = txtDetailNazev.Text;
        _arealDetail.Oznaceni = txtDetailOznaceni.Text;
        _arealDetail.Popis = txtDetailPopis.Text;
        _arealDetail.PlatnostOd = dpDetaildOd.SelectedDate;
        _arealDetail.DuvodOd = txtDetailDuvodOd.Text;
        _arealDetail.PlatnostDo = dpDetailDo.SelectedDate;
        _arealDetail.DuvodDo = txtDetailDuvodDo.Text;
        // Address id 0 is stored when the combo box is empty or nothing is selected.
        _arealDetail.IdAdresa = (cbDetailAdresa.Items.Count > 0 && cbDetailAdresa.SelectedItem != null ? ((Adresa)cbDetailAdresa.SelectedItem).IdAdresa : 0);
        _arealDetail.Ulozit();

        // After saving, overview mode reloads the list, or opens the structure view when
        // _strukturaId is set.
        _typZobrazeni = enTypZobrazeni.Prehled;
        zmenZobrazeni();
        e.Handled = true;
      }
    }

    private void btnAddSave_Click(object sender, RoutedEventArgs e) {
      // Unlike the detail save, any failure while building or saving the record is caught and
      // shown in a details message box.
      try {
        if (String.IsNullOrEmpty(txtAddNazev.Text)) {
          MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Error);
          return;
        }
        Areal areal = new Areal();
        // The new record belongs to the OVM this control was created for.
        areal.IdOvm = _ovm.IdOVM;
        areal.Nazev = txtAddNazev.Text;
        areal.Oznaceni = txtAddOznaceni.Text;
        areal.Popis = txtAddPopis.Text;
        areal.PlatnostOd = dpAddPlatnostOd.SelectedDate;
        areal.DuvodOd = txtAddDuvodOd.Text;
        areal.PlatnostDo = dpAddPlatnostDo.SelectedDate;
        areal.DuvodDo = txtAddDuvodDo.Text;
        areal.IdAdresa = (cbAddAdresa.Items.Count > 0 && cbAddAdresa.SelectedItem != null ? ((Adresa)cbAddAdresa.SelectedItem).IdAdresa : 0);
        areal.Ulozit();

        // Clears the add form so the next add starts empty; the address combo box is reloaded when
        // the add tab is shown again.
        dpAddPlatnostOd.SelectedDate = null;
        dpAddPlatnostDo.SelectedDate = null;
        txtAddNazev.Clear();
        txtAddOznaceni.Clear();
        txtAddPopis.Clear();
        txtAddDuvodOd.Clear();
        txtAddDuvodDo.Clear();

        _typZobrazeni = enTypZobrazeni.Prehled;
        zmenZobrazeni();
        e.Handled = true;
      }
      catch (Exception ex) {
        msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
      }
    }

    private void naplnDetail(Areal areal) {
      if (areal != null) {

        // Stored before the audit log and building refreshes below, because both read
        // _arealDetail.IdAreal.
        _arealDetail = areal;

        txtDetailNazev.Text = areal.Nazev;
        txtDetailOznaceni.Text = areal.Oznaceni;
        txtDetailPopis.Text = areal.Popis;
        dpDetaildOd.SelectedDate = areal.PlatnostOd;
        txtDetailDuvodOd.Text = areal.DuvodOd;
        dpDetailDo.SelectedDate = areal.PlatnostDo;
        txtDetailDuvodDo.Text = areal.DuvodDo;
        // Reloads the address list, then selects the entry whose IdAdresa matches the record; with
        // no match, the loop sets no index.
        cbDetailAdresa.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamAdres(false);
        for (Int32 i = 0; i < cbDetailAdresa.Items.Count; i++) {
          if (((Adresa)cbDetailAdresa.Items[i]).IdAdresa == areal.IdAdresa) {
            cbDetailAdresa.SelectedIndex = i;
            break;
          }
        }
        // audit log
        btnRefreshAuditLog_Click(null, null);
        btnDetailBudovyObnovit_Click(null, null);
      }
    }

    /// <summary>
    /// Switches the screen to the mode in _typZobrazeni by showing only that mode's tabs. In
    /// overview mode with a _strukturaId set, it never shows the list tab. Instead it replaces this
    /// control in the parent DockPanel with the structure view; once the control has left its
    /// parent (Unloaded), nothing is replaced.
    /// </summary>
    private void zmenZobrazeni () 
    {
      // Checked before the other branches, so overview mode with a structure id never shows this
      // control's list tab.
      if (_typZobrazeni == enTypZobrazeni.Prehled && _strukturaId != null)
      {
        DockPanel oDockPanel = this.Parent as DockPanel;
        if (oDockPanel != null) {
          oDockPanel.Children.Clear();
          oDockPanel.Children.Add(new ucFyzickaStruktura(_ovm,2, this._strukturaId));
        }
      }
      else if (_typZobrazeni == enTypZobrazeni.Novy) {
        tabDetail.Visibility = Visibility.Collapsed;
        tabList.Visibility = Visibility.Collapsed;
        tabAuditLog.Visibility = Visibility.Collapsed;
        tabAdd.Visibility = Visibility.Visible;
        tabAdd.IsSelected = true;
        // Reloads addresses each time the add tab opens and preselects the first entry.
        cbAddAdresa.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamAdres(false);
        cbAddAdresa.SelectedIndex = 0;

        // Focus is queued at Input priority, so it runs after the pending layout of the newly
        // visible tab rather than while that tab is still collapsed.
        Dispatcher.BeginInvoke(System.Windows.Threading.DispatcherPriority.Input, new System.Threading.ThreadStart(delegate
        {
            txtAddNazev.Focus();
        }));

      }
      else if (_typZobrazeni == enTypZobrazeni.Detail) {
        // Detail mode shows the audit log tab beside the detail; the list and add tabs are hidden.
        tabAdd.Visibility = Visibility.Collapsed;
        tabList.Visibility = Visibility.Collapsed;

        tabDetail.Visibility = Visibility.Visible;
        tabAuditLog.Visibility = Visibility.Visible;
        tabDetail.IsSelected = true;
      }
      else if (_typZobrazeni == enTypZobrazeni.Prehled) {
        tabAdd.Visibility = Visibility.Collapsed;
        tabDetail.Visibility = Visibility.Collapsed;
        tabAuditLog.Visibility = Visibility.Collapsed;

        tabList.Visibility = Visibility.Visible;
        // Reloading on every switch to overview makes saved and invalidated changes show up in the
        // list.
        refreshArealy(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        tabList.IsSelected = true;
      }
    }

    private void UserControl_Loaded(object sender, RoutedEventArgs e) {
      // The detail is filled before the mode switch so that a control created in detail mode opens
      // with its data already in place.
      if (_arealDetail != null) naplnDetail(_arealDetail);
      zmenZobrazeni();
    }

    /// <summary>
    /// Resets to the mode the control was created with, so a reload starts where it began. This
    /// also runs when save, back or invalidate has already swapped the control out, and in overview
    /// mode with _strukturaId set, zmenZobrazeni then finds no parent and leaves it.
    /// </summary>
    private void UserControl_Unloaded(object sender, RoutedEventArgs e) {
      _typZobrazeni = _defaultZobrazeni;
      zmenZobrazeni();
    }

    private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e) {
      // Reloads the list with the checkbox's current state.
      refreshArealy(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
    }

    private void btnObnovit_Click(object sender, RoutedEventArgs e) {
      refreshArealy(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
    }

    private void btnPridat_Click(object sender, RoutedEventArgs e) {
      _typZobrazeni = enTypZobrazeni.Novy;
      zmenZobrazeni();
    }

    private void btnZpet_Click(object sender, RoutedEventArgs e) {
      // Back leads to overview, which, with _strukturaId set, means the structure view.
      _typZobrazeni = enTypZobrazeni.Prehled;
      zmenZobrazeni();
    }

    private void checkDetailBudovyPlatneZaznamy_Checked(object sender, RoutedEventArgs e) {
      // Needs a loaded record; the checkbox sits in the detail tab, where _arealDetail is set.
      refreshBudovy(_arealDetail.IdAreal, Convert.ToBoolean(checkDetailBudovyPlatneZaznamy.IsChecked));
    }

    private void btnDetailBudovyPridat_Click(object sender, RoutedEventArgs e) {
      // The new building starts with this areal's id and address. The areal combo box in ucBudovy
      // is then disabled, so the building cannot be moved to another areal there.
      Budova budova = new Budova();
      budova.IdAreal = _arealDetail.IdAreal;
      budova.IdAdresa = _arealDetail.IdAdresa;
      DockPanel oDockPanel = this.Parent as DockPanel;
      oDockPanel.Children.Clear();
      var ucBudovy = new ucBudovy(enTypZobrazeni.Novy, _ovm, budova, true);
      ucBudovy.cbAddAreal.IsEnabled = false;
      oDockPanel.Children.Add(ucBudovy);
    }

    private void btnDetailBudovyObnovit_Click(object sender, RoutedEventArgs e) {
      refreshBudovy(_arealDetail.IdAreal, Convert.ToBoolean(checkDetailBudovyPlatneZaznamy.IsChecked));
    }

    private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
    {
      // Loads audit entries of class AREAL for the current record's id.
      dgAuditLog.ItemsSource = Syvafen.IDM.Data.Seznamy.DejAuditLog(Syvafen.Core.Data.enTrida.AREAL, this._arealDetail.IdAreal);
    }

    private void btnZneplatnit_Click(object sender, RoutedEventArgs e) 
    {
      // Invalidates the current record, then returns to overview so the list reflects the change.
      this._arealDetail.Zneplatnit();
      _typZobrazeni = enTypZobrazeni.Prehled;
      zmenZobrazeni();
    }

    #endregion

  }

}

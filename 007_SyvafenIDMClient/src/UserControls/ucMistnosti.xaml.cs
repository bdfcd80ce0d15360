/*
 * Lets the user browse, add, edit and invalidate Mistnost records of one OVM in a tabbed WPF
 * control with a list grid, an add form, a detail form with its Stanoviste and an audit log. The
 * field _typZobrazeni picks the mode: handlers set it first, naplnDetail fills only the form for
 * that mode, and zmenZobrazeni then shows the tabs for it, so that order of calls matters. On
 * Loaded the record given to the constructor is filled in and the starting mode is shown, and on
 * Unloaded the mode goes back to the constructor value. Leaving the control replaces the children
 * of the parent DockPanel with ucStanoviste, ucCastiBudov or ucFyzickaStruktura, and the same OVM
 * and _strukturaId are passed on.
 */
using Syvafen.Core.Data;
using Syvafen.IDM.Client.Business;
using Syvafen.ORS.Business;
using Syvafen.ORS.Data;
using System;
using System.Threading;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Threading;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucMistnosti.xaml
    /// </summary>
    public partial class ucMistnosti : UserControl
    {
        /// <summary>
        /// Current mode. Handlers change it before calling naplnDetail and zmenZobrazeni, and
        /// UserControl_Unloaded resets it from _defaultZobrazeni.
        /// </summary>
        private enTypZobrazeni _typZobrazeni;
        /// <summary>
        /// Mode given to the constructor, kept so that a reload of the control starts in the same
        /// mode again.
        /// </summary>
        private enTypZobrazeni _defaultZobrazeni;
        /// <summary>
        /// Record shown in the detail tab, or the template for the add form. The save, invalidate,
        /// audit log and Stanoviste handlers read it directly, so they rely on the constructor, a
        /// row double-click or btnPridat having set it.
        /// </summary>
        private Mistnost _mistnostDetail;
        private Syvafen.IDM.Business.OVM _ovm;
        /// <summary>
        /// When set, going back to Prehled replaces this control with ucFyzickaStruktura instead of
        /// showing the list tab. It is also passed to ucStanoviste and ucCastiBudov.
        /// </summary>
        private int? _strukturaId;
        /// <summary>
        /// When true, btnZpet_Click opens the detail of the record's CastBudovy in ucCastiBudov
        /// instead of going back to the list tab.
        /// </summary>
        private bool _vratitZpetNaDetail;

        /// <summary>
        /// Each Add label gets the same resource string as its Detail twin, so the two forms read
        /// the same.
        /// </summary>
        private void naplnTexty()
        {
            this.lblTitle.Content = Properties.Resources.ucMistnostNadpis;
            this.tabList.Header = Properties.Resources.ucMistnostTabSeznam;
            this.tabAdd.Header = Properties.Resources.ucMistnostTabPridat;
            this.tabDetail.Header = Properties.Resources.ucMistnostTabDetail;
            this.tabAuditLog.Header = Properties.Resources.ucTabAuditLog;
            this.lblAddNazev.Content = Syvafen.ORS.Properties.Resources.DetailNazev;
            this.lblDetailNazev.Content = Syvafen.ORS.Properties.Resources.DetailNazev;
            this.lblAddOznaceni.Content = Syvafen.ORS.Properties.Resources.DetailOznaceni;
            this.lblDetailOznaceni.Content = Syvafen.ORS.Properties.Resources.DetailOznaceni;
            this.lblAddPopis.Content = Syvafen.ORS.Properties.Resources.DetailPopis;
            this.lblDetailPopis.Content = Syvafen.ORS.Properties.Resources.DetailPopis;
            this.lblAddObjem.Content = Syvafen.ORS.Properties.Resources.DetailObjem;
            this.lblDetailObjem.Content = Syvafen.ORS.Properties.Resources.DetailObjem;
            this.lblAddPlocha.Content = Syvafen.ORS.Properties.Resources.DetailPlocha;
            this.lblDetailPlocha.Content = Syvafen.ORS.Properties.Resources.DetailPlocha;
            this.lblAddBudovy.Content = Syvafen.ORS.Properties.Resources.Budova;
            this.lblDetailBudova.Content = Syvafen.ORS.Properties.Resources.Budova;
            this.lblAddCastBudovy.Content = Syvafen.ORS.Properties.Resources.CastBudovy;
            this.lblDetailCastBudovy.Content = Syvafen.ORS.Properties.Resources.CastBudovy;
            this.lblAddKapacitaOsob.Content = Syvafen.ORS.Properties.Resources.DetailMistnostKapacitaOsob;
            this.lblDetailKapacitaOsob.Content = Syvafen.ORS.Properties.Resources.DetailMistnostKapacitaOsob;
            this.lblAddPoschodi.Content = Syvafen.ORS.Properties.Resources.DetailMistnostPoschodi;
            this.lblDetailPoschodi.Content = Syvafen.ORS.Properties.Resources.DetailMistnostPoschodi;
            this.lblAddPlatnostOd.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostOd;
            this.lblDetailPlatnostOd.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostOd;
            this.lblAddPlatnostDo.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostDo;
            this.lblDetailPlatnostDo.Content = Syvafen.ORS.Properties.Resources.DetailPlatnostDo;
            this.lblAddDuvodOd.Content = Syvafen.ORS.Properties.Resources.DetailDuvodOd;
            this.lblDetailDuvodOd.Content = Syvafen.ORS.Properties.Resources.DetailDuvodOd;
            this.lblAddDuvodDo.Content = Syvafen.ORS.Properties.Resources.DetailDuvodDo;
            this.lblDetailDuvodDo.Content = Syvafen.ORS.Properties.Resources.DetailDuvodDo;
            this.checkPlatneZaznamy.Content = Properties.Resources.ZobrazitNeplatneZaznamy;
            this.checkDetailStanovistePlatneZaznamy.Content = Properties.Resources.ZobrazitNeplatneZaznamy;
            this.tabStanoviste.Header = Syvafen.ORS.Properties.Resources.StanovisteMn;
        }

        /// <summary>
        /// Only stores state. Nothing is loaded until UserControl_Loaded, which runs naplnDetail
        /// and zmenZobrazeni. A null mistnost leaves _mistnostDetail unset.
        /// </summary>
        public ucMistnosti(enTypZobrazeni typZobrazeni, Syvafen.IDM.Business.OVM ovm, Mistnost mistnost, bool zpetNaDetail, int? strukturaId = null)
        {
            InitializeComponent();
            this._typZobrazeni = typZobrazeni;
            this._defaultZobrazeni = typZobrazeni;
            this._ovm = ovm;
            this._vratitZpetNaDetail = zpetNaDetail;
            if (mistnost != null)
            {
                this._mistnostDetail = mistnost;
            }
            this._strukturaId = strukturaId;
        }

        /// <summary>
        /// Rebinds the list grid to a new query on every call. The flag comes from
        /// checkPlatneZaznamy, whose caption is the ZobrazitNeplatneZaznamy resource, and the other
        /// filters are fixed.
        /// </summary>
        private void refreshMistnosti(bool zobrazitNeplatneZaznamy)
        {
            dgMistnosti.ItemsSource = Seznamy.DejSeznamMistnosti(zobrazitNeplatneZaznamy, this._ovm.IdOVM, null, null,false);
        }

        /// <summary>
        /// Fills the Stanoviste grid of the detail tab, filtered to idMistnost.
        /// </summary>
        private void refreshStanoviste(int? idMistnost, bool zobrazitNeplatneZaznamy)
        {
            dgStanoviste.ItemsSource = Seznamy.DejSeznamStanovist(zobrazitNeplatneZaznamy, this._ovm.IdOVM, idMistnost);
        }

        private void PridatBudovuContext_Click(object sender, RoutedEventArgs e)
        {
        }

        /// <summary>
        /// Switches a double-clicked list row to Detail. The mode must be set before naplnDetail,
        /// because naplnDetail fills only the form for the current mode.
        /// </summary>
        private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {

            Mistnost mistnost = (Mistnost)dgMistnosti.SelectedItem;
            if (mistnost != null)
            {
                this._typZobrazeni = enTypZobrazeni.Detail;
                naplnDetail(mistnost);
                zmenZobrazeni();

                //Nastavení, že je event obslouzen
                e.Handled = true;
            }
        }

        

        /// <summary>
        /// Replaces this control in its parent with a ucStanoviste in Detail mode for the selected
        /// row. The parent must be a DockPanel, because the cast uses as and the result is used
        /// without a check.
        /// </summary>
        private void OnStanovisteGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {

            Stanoviste stanoviste = (Stanoviste)dgStanoviste.SelectedItem;
            if (stanoviste != null)
            {
                DockPanel panel = this.Parent as DockPanel;
                panel.Children.Clear();
                panel.Children.Add(new ucStanoviste(enTypZobrazeni.Detail, this._ovm, (Stanoviste)dgStanoviste.SelectedItem,true,this._strukturaId));
            }
        }

        /// <summary>
        /// Validates the detail form, copies it back onto _mistnostDetail, calls Ulozit and then
        /// navigates with btnZpet_Click. Any exception from the conversions or from Ulozit is shown
        /// in msgBoxWithDetails and the form stays as it is.
        /// </summary>
        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                // Does nothing when no record is loaded. The name check runs before the building
                // check, so a form with both errors shows only the name message.
                if (this._mistnostDetail != null)
                {
                    // Pokud neni nazev vyplnen - je to povinny udaj - takze validace     
                    if (string.IsNullOrEmpty(txtDetailNazev.Text))
                    {
                        MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Error);
                        return;
                    }
                    else if (this.cbDetailBudovy.Items.Count == 0 || this.cbDetailBudovy.SelectedItem == null || ((Budova)this.cbDetailBudovy.SelectedItem).IdBudova == 0)
                    {
                        // Also reached when the selected Budova has IdBudova 0, so an entry with
                        // id 0 cannot be saved.
                        MessageBox.Show("Budova musí být vybrána", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Error);
                        return;
                    }
                    this._mistnostDetail.Nazev = this.txtDetailNazev.Text;
                    this._mistnostDetail.Oznaceni = this.txtDetailOznaceni.Text;
                    this._mistnostDetail.Popis = this.txtDetailPopis.Text;
                    // Empty or null text stores 0 without calling DAKonverze. Any other text goes
                    // to the converter, which may throw into the catch below.
                    this._mistnostDetail.Plocha = this.txtDetailPlocha.Text == null || this.txtDetailPlocha.Text == "" ? 0 : Syvafen.Core.Data.DAKonverze.ToDecimal(this.txtDetailPlocha.Text);
                    this._mistnostDetail.Objem = this.txtDetailObjem.Text == null || this.txtDetailObjem.Text == "" ? 0 : Syvafen.Core.Data.DAKonverze.ToDecimal(this.txtDetailObjem.Text);
                    this._mistnostDetail.KapacitaOsob = this.txtDetailKapacitaOsob.Text == null || this.txtDetailKapacitaOsob.Text == "" ? 0 : Syvafen.Core.Data.DAKonverze.ToDecimal(this.txtDetailKapacitaOsob.Text);
                    // The cast is needed because the conditional mixes the int literal 0 with the
                    // ToShort result, which makes its type int.
                    this._mistnostDetail.Poschodi = (short)(this.txtDetailPoschodi.Text == null || this.txtDetailPoschodi.Text == "" ? 0 : Syvafen.Core.Data.DAKonverze.ToShort(this.txtDetailPoschodi.Text));
                    this._mistnostDetail.PlatnostOd = this.dpDetaildOd.SelectedDate;
                    this._mistnostDetail.DuvodOd = this.txtDetailDuvodOd.Text;
                    this._mistnostDetail.PlatnostDo = this.dpDetailDo.SelectedDate;
                    this._mistnostDetail.DuvodDo = this.txtDetailDuvodDo.Text;
                    // After the validation above, the list is not empty and the selection has a
                    // nonzero id, so the 0 fallback is not reached here.
                    this._mistnostDetail.IdBudova = this.cbDetailBudovy.Items.Count == 0 || this.cbDetailBudovy.SelectedItem == null ? 0 : ((Budova)this.cbDetailBudovy.SelectedItem).IdBudova;
                    // A missing part first becomes 0, and the next line turns that 0 into null. A
                    // selected CastBudovy whose id is 0 is stored as null as well.
                    this._mistnostDetail.IdCastBudovy = this.cbDetailCastBudovy.Items.Count == 0 || this.cbDetailCastBudovy.SelectedItem == null ? 0 : ((CastBudovy)this.cbDetailCastBudovy.SelectedItem).IdCastBudovy;
                    this._mistnostDetail.IdCastBudovy = this._mistnostDetail.IdCastBudovy == 0 ? null : this._mistnostDetail.IdCastBudovy;
                    // Saves first, so navigation happens only after Ulozit returns without
                    // throwing.
                    this._mistnostDetail.Ulozit();
                    btnZpet_Click(null, null);

                    //Nastavení, že je event obslouzen
                    e.Handled = true;
                }
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Metoda honici comboboxu se seznamem casti budov
        /// </summary>
        /// <param name="kombo">combobox, do ktereho se seznam casti budov vykresluje</param>
        /// <param name="IdBudova">id budovy, do ktere casti se vykresluji</param>
        /// <param name="IdCastBudovy">id casti budovy, aby se mohla v combo explicitne vybrat</param>
        private void refreshCbCastiBudovy(ComboBox kombo, int? IdBudova, int? IdCastBudovy)
        {
            kombo.ItemsSource = Seznamy.DejSeznamCastiBudov(true, this._ovm.IdOVM, IdBudova, true);
            for (int i = 0; i < kombo.Items.Count; i++)
            {
                if (IdCastBudovy == null || IdCastBudovy == 0)
                {
                    kombo.SelectedIndex = 0;
                    break;
                }
                else if (((CastBudovy)kombo.Items[i]).IdCastBudovy == IdCastBudovy)
                {
                    kombo.SelectedIndex = i;
                    break;
                }
            }
        }

        /// <summary>
        /// Naplni detail informacemi o mistnosti
        /// </summary>
        /// <param name="mistnost">konkretni instance mistnosti</param>
        private void naplnDetail(Mistnost mistnost)
        {
            if (mistnost != null)
            {
                this._mistnostDetail = mistnost;
                
                // Detail fills every field. It then loads and selects the building, loads the
                // parts, and refreshes the Stanoviste grid and the audit log by calling their
                // handlers with null arguments.
                if (this._typZobrazeni == enTypZobrazeni.Detail)
                {
                    this.txtDetailNazev.Text = this._mistnostDetail.Nazev;
                    this.txtDetailOznaceni.Text = this._mistnostDetail.Oznaceni;
                    this.txtDetailPopis.Text = this._mistnostDetail.Popis;
                    this.txtDetailPlocha.Text = this._mistnostDetail.Plocha.ToString();
                    this.txtDetailObjem.Text = this._mistnostDetail.Objem.ToString();
                    this.txtDetailKapacitaOsob.Text = this._mistnostDetail.KapacitaOsob.ToString();
                    this.txtDetailPoschodi.Text = this._mistnostDetail.Poschodi.ToString();
                    this.dpDetaildOd.SelectedDate = this._mistnostDetail.PlatnostOd;
                    this.txtDetailDuvodOd.Text = this._mistnostDetail.DuvodOd;
                    this.dpDetailDo.SelectedDate = this._mistnostDetail.PlatnostDo;
                    this.txtDetailDuvodDo.Text = this._mistnostDetail.DuvodDo;
                    // Always asks DejSeznamBudov with true and false as flags. The Novy branch
                    // below passes different values.
                    this.cbDetailBudovy.ItemsSource = Seznamy.DejSeznamBudov(true, this._ovm.IdOVM, null, false);
                    // Same selection rule as refreshCbCastiBudovy: a null or 0 IdBudova picks
                    // index 0, otherwise the entry whose IdBudova matches.
                    for (int i = 0; i < this.cbDetailBudovy.Items.Count; i++)
                    {
                        if (this._mistnostDetail.IdBudova == null || this._mistnostDetail.IdBudova == 0)
                        {
                            this.cbDetailBudovy.SelectedIndex = 0;
                            break;
                        }
                        else if (((Budova)this.cbDetailBudovy.Items[i]).IdBudova == this._mistnostDetail.IdBudova)
                        {
                            this.cbDetailBudovy.SelectedIndex = i;
                            break;
                        }
                    }
                    // Runs after the building is selected, so the part combo ends up on the
                    // record's own IdCastBudovy even if the building selection reloaded it.
                    refreshCbCastiBudovy(this.cbDetailCastBudovy, this._mistnostDetail.IdBudova, this._mistnostDetail.IdCastBudovy);
                    btnDetailStanovisteObnovit_Click(null, null);
                    btnRefreshAuditLog_Click(null, null);
                }
                else if (this._typZobrazeni == enTypZobrazeni.Novy)
                {
                    // The first flag is true only when the template already has an IdBudova, which
                    // is the case for a new Stanoviste parent record but depends on the caller
                    // here.
                    this.cbAddBudovy.ItemsSource = Seznamy.DejSeznamBudov(this._mistnostDetail.IdBudova == null ? false : true, this._ovm.IdOVM, null, true);
                    for (int i = 0; i < this.cbAddBudovy.Items.Count; i++)
                    {
                        if (this._mistnostDetail.IdBudova == null || this._mistnostDetail.IdBudova == 0)
                        {
                            this.cbAddBudovy.SelectedIndex = 0;
                            break;
                        }
                        else if (((Budova)this.cbAddBudovy.Items[i]).IdBudova == this._mistnostDetail.IdBudova)
                        {
                            this.cbAddBudovy.SelectedIndex = i;
                            break;
                        }
                    }
                    // When no building could be selected, for example because the list is empty,
                    // the parts load with no building filter or preselection.
                    if (this.cbAddBudovy.SelectedItem != null)
                    {
                        refreshCbCastiBudovy(this.cbAddCastBudovy, ((Budova)this.cbAddBudovy.SelectedItem).IdBudova, this._mistnostDetail.IdCastBudovy);
                    }
                    else
                    {
                        refreshCbCastiBudovy(this.cbAddCastBudovy, null, null);
                    }
                }
            }
        }

        /// <summary>
        /// Metoda se stara o to, jaky prvek GUI chceme zobrazit
        /// </summary>
        private void zmenZobrazeni()
        {
            if(this._typZobrazeni == enTypZobrazeni.Prehled && this._strukturaId != null)
            {
                DockPanel panel = this.Parent as DockPanel;
                panel.Children.Clear();
                panel.Children.Add(new ucFyzickaStruktura(this._ovm, 6, this._strukturaId));
            }
            else if (this._typZobrazeni == enTypZobrazeni.Novy)
            {
                this.tabDetail.Visibility = Visibility.Hidden;
                this.tabList.Visibility = Visibility.Hidden;
                this.tabAuditLog.Visibility = Visibility.Hidden;
                this.tabAdd.Visibility = Visibility.Visible;
                this.tabAdd.IsSelected = true;
                // The focus call is queued at Input priority, so it runs after the tab switch
                // above has been processed and not while the add tab is still being shown.
                Dispatcher.BeginInvoke(DispatcherPriority.Input, new ThreadStart(delegate ()
                {
                    txtAddNazev.Focus();
                }));
            }
            else if (this._typZobrazeni == enTypZobrazeni.Detail)
            {
                // Detail shows the audit log tab next to the detail tab. The list and add tabs
                // stay hidden.
                this.tabAdd.Visibility = Visibility.Hidden;
                this.tabList.Visibility = Visibility.Hidden;
                this.tabAuditLog.Visibility = Visibility.Visible;
                this.tabDetail.Visibility = Visibility.Visible;
                this.tabDetail.IsSelected = true;
            }
            else if (this._typZobrazeni == enTypZobrazeni.Prehled)
            {
                this.tabAdd.Visibility = Visibility.Hidden;
                this.tabDetail.Visibility = Visibility.Hidden;
                this.tabAuditLog.Visibility = Visibility.Hidden;
                this.tabList.Visibility = Visibility.Visible;
                // The list is queried again on every switch to Prehled, so it reflects saves and
                // invalidations made just before.
                refreshMistnosti(Convert.ToBoolean(this.checkPlatneZaznamy.IsChecked));
                this.tabList.IsSelected = true;
            }
        }

        /// <summary>
        /// Fills the constructor's record before switching tabs, so the chosen tab opens already
        /// filled. When the control is loaded again after Unloaded, the mode has been reset to the
        /// constructor value.
        /// </summary>
        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            if (this._mistnostDetail != null)
            {
                naplnDetail(this._mistnostDetail);
            }
            zmenZobrazeni();
        }

        private void tabItemPridatMistnost_Click(object sender, RoutedEventArgs e)
        {
        }

        /// <summary>
        /// Prirazeni seznam casti budov do detailu
        /// </summary>
        private void ComboBoxControlBudovyDetail_SelectionChanged(object sender, RoutedEventArgs e)
        {
            // A building change in the detail form reloads its parts with no preselection, so
            // index 0 is selected.
            if (this.cbDetailBudovy.SelectedItem != null)
            {
                refreshCbCastiBudovy(this.cbDetailCastBudovy, ((Budova)this.cbDetailBudovy.SelectedItem).IdBudova, null);
            }
        }

        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            refreshMistnosti(Convert.ToBoolean(this.checkPlatneZaznamy.IsChecked));
        }

        /// <summary>
        /// A blank Mistnost serves only as a template for the add combos. btnPridatNovy_Click
        /// builds its own new instance from the form.
        /// </summary>
        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            this._typZobrazeni = enTypZobrazeni.Novy;
            Mistnost mistnost = new Mistnost();
            naplnDetail(mistnost);
            zmenZobrazeni();
        }

        /// <summary>
        /// Reads IsChecked again instead of assuming true. Convert.ToBoolean maps a null state to
        /// false.
        /// </summary>
        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            refreshMistnosti(Convert.ToBoolean(this.checkPlatneZaznamy.IsChecked));
        }

        /// <summary>
        /// Needs _mistnostDetail, so it works only while a record is loaded.
        /// </summary>
        private void checkDetailStanovistePlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            refreshStanoviste(this._mistnostDetail.IdMistnost,Convert.ToBoolean(this.checkDetailStanovistePlatneZaznamy.IsChecked));
        }

        /// <summary>
        /// Opens a new Stanoviste already linked to this record's IdMistnost. The ucStanoviste
        /// mistnost combo is disabled so that this link cannot be changed there.
        /// </summary>
        private void btnDetailStanovistePridat_Click(object sender, RoutedEventArgs e)
        {
            Stanoviste stanoviste = new Stanoviste();
            stanoviste.IdMistnost = this._mistnostDetail.IdMistnost;
            DockPanel panel = this.Parent as DockPanel;
            panel.Children.Clear();
            this._vratitZpetNaDetail = false;
            ucStanoviste newUC = new ucStanoviste(enTypZobrazeni.Novy, this._ovm, stanoviste, true);
            newUC.cbAddMistnost.IsEnabled = false;
            panel.Children.Add(newUC);

            //Nastavení, že je event obslouzen
            e.Handled = true;
        }

        /// <summary>
        /// Also called from naplnDetail with null arguments. It relies on _mistnostDetail being
        /// set.
        /// </summary>
        private void btnDetailStanovisteObnovit_Click(object sender, RoutedEventArgs e)
        {
            refreshStanoviste(this._mistnostDetail.IdMistnost, Convert.ToBoolean(this.checkDetailStanovistePlatneZaznamy.IsChecked));
        }

        /// <summary>
        /// Loads audit entries of class Mistnost for the current record's IdMistnost. It is called
        /// from naplnDetail with null arguments, so the sender and e are not used.
        /// </summary>
        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            this.dgAuditLog.ItemsSource = Syvafen.IDM.Data.Seznamy.DejAuditLog(Syvafen.Core.Data.enTrida.Mistnost, this._mistnostDetail.IdMistnost);
        }

        /// <summary>
        /// Validates the add form in the same order as the detail save and builds a fresh Mistnost
        /// from it. After a successful Ulozit it resets the dates, text fields and combos to index
        /// 0 and navigates with btnZpet_Click. If Ulozit throws, the input stays for correction.
        /// </summary>
        private void btnPridatNovy_Click(object sender, RoutedEventArgs e)
        {
            try
            {
                if (string.IsNullOrEmpty(this.txtAddNazev.Text))
                {
                    MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Error);
                    return;
                }
                else if (this.cbAddBudovy.Items.Count == 0 || this.cbAddBudovy.SelectedItem == null || ((Budova)this.cbAddBudovy.SelectedItem).IdBudova == 0)
                {
                    MessageBox.Show("Budova musí být vybrána", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Error);
                    return;
                }
                Mistnost mistnost = new Mistnost();
                mistnost.Nazev = this.txtAddNazev.Text;
                mistnost.Oznaceni = this.txtAddOznaceni.Text;
                mistnost.Popis = this.txtAddPopis.Text;
                // An empty field stores 0. Other text goes through DAKonverze, whose exceptions
                // land in the catch below.
                mistnost.Plocha = this.txtAddPlocha.Text == null || this.txtAddPlocha.Text == "" ? 0 : Syvafen.Core.Data.DAKonverze.ToDecimal(this.txtAddPlocha.Text);
                mistnost.Objem = this.txtAddObjem.Text == null || this.txtAddObjem.Text == "" ? 0 : Syvafen.Core.Data.DAKonverze.ToDecimal(this.txtAddObjem.Text);
                mistnost.KapacitaOsob = this.txtAddKapacitaOsob.Text == null || this.txtAddKapacitaOsob.Text == "" ? 0 : Syvafen.Core.Data.DAKonverze.ToDecimal(this.txtAddKapacitaOsob.Text);
                mistnost.Poschodi = (short)(this.txtAddPoschodi.Text == null || this.txtAddPoschodi.Text == "" ? 0 : Syvafen.Core.Data.DAKonverze.ToShort(this.txtAddPoschodi.Text));
                mistnost.PlatnostOd = this.dpAddPlatnostOd.SelectedDate;
                mistnost.DuvodOd = this.txtAddDuvodOd.Text;
                mistnost.PlatnostDo = this.dpAddPlatnostDo.SelectedDate;
                mistnost.DuvodDo = this.txtAddDuvodDo.Text;
                // The part id is set before the building id, and a 0 value is turned into null two
                // lines below, as in the detail save.
                mistnost.IdCastBudovy = this.cbAddCastBudovy.Items.Count == 0 || this.cbAddCastBudovy.SelectedItem == null ? 0 : ((CastBudovy)this.cbAddCastBudovy.SelectedItem).IdCastBudovy;
                mistnost.IdBudova = this.cbAddBudovy.Items.Count == 0 || this.cbAddBudovy.SelectedItem == null ? 0 : ((Budova)this.cbAddBudovy.SelectedItem).IdBudova;
                mistnost.IdCastBudovy = mistnost.IdCastBudovy == 0 ? null : mistnost.IdCastBudovy;
                mistnost.Ulozit();
                this.dpAddPlatnostOd.SelectedDate = null;
                this.dpAddPlatnostDo.SelectedDate = null;
                this.txtAddNazev.Clear();
                this.txtAddOznaceni.Clear();
                this.txtAddPopis.Clear();
                this.txtAddDuvodOd.Clear();
                this.txtAddDuvodDo.Clear();
                // Resetting to index 0 may run ComboBoxControlBudovyAdd_SelectionChanged, which
                // reloads the part list before index 0 is set on it.
                this.cbAddBudovy.SelectedIndex = 0;
                this.cbAddCastBudovy.SelectedIndex = 0;
                btnZpet_Click(null, null);

                //Nastavení, že je event obslouzen
                e.Handled = true;
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// With _vratitZpetNaDetail set, opens the detail of the record's CastBudovy in
        /// ucCastiBudov, which needs _mistnostDetail. Otherwise it returns to Prehled, which
        /// zmenZobrazeni may turn into ucFyzickaStruktura when _strukturaId is set.
        /// </summary>
        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            if (this._vratitZpetNaDetail)
            {
                DockPanel panel = this.Parent as DockPanel;
                panel.Children.Clear();
                panel.Children.Add(new ucCastiBudov(enTypZobrazeni.Detail, this._ovm, this._mistnostDetail.CastBudovy,false, this._strukturaId));
            }
            else
            {
                this._typZobrazeni = enTypZobrazeni.Prehled;
                zmenZobrazeni();
            }
        }

        /// <summary>
        /// Returns early while the combo is disabled, so selection changes made then do not reload
        /// the parts. Otherwise the parts of the chosen building are loaded with false as the first
        /// flag, and the first entry is selected.
        /// </summary>
        private void ComboBoxControlBudovyAdd_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            if(!this.cbAddBudovy.IsEnabled)
            {
                return;
            }
            Budova budova = (Budova)this.cbAddBudovy.SelectedItem;
            if (budova != null)
            {
                this.cbAddCastBudovy.ItemsSource = Seznamy.DejSeznamCastiBudov(false, this._ovm.IdOVM, budova.IdBudova, true);
                this.cbAddCastBudovy.SelectedIndex = 0;
            }
        }

        /// <summary>
        /// Restores the constructor mode, so the next Loaded starts from the original view and not
        /// from the last tab used.
        /// </summary>
        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
            this._typZobrazeni = this._defaultZobrazeni;
        }

        /// <summary>
        /// Invalidates the current record with Zneplatnit, then goes back to Prehled. The list is
        /// queried again there, unless _strukturaId sends the user to ucFyzickaStruktura.
        /// </summary>
        private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            this._mistnostDetail.Zneplatnit();
            this._typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }
    }
}

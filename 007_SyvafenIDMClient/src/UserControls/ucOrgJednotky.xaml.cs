/*
 * A WPF control that lists, shows, edits and creates the organisational units of one OVM, showing
 * one of its tabs (list, detail with audit log, or add form) according to the current display
 * mode. The constructor stores the mode and an optional starting unit, and the Loaded handler
 * calls zmenZobrazeni, which hides and shows the tabs and loads their data. Handlers change
 * _typZobrazeni and call zmenZobrazeni again; a double-click on a list row goes to the detail,
 * which naplnDetail fills from the chosen unit. The detail unit lives in _orgJednotkaDetail, and
 * the subordinate grid, the audit log, the detail save and an add opened from the detail all read
 * it, so naplnDetail has to run before any of them. Saves copy the form values into a unit object,
 * call Ulozit on it and then leave through the Back handler.
 */
using Syvafen.Core.Data;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.ORS.Business;
using System;
using System.Threading;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Threading;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucOrgJednotky.xaml
    /// </summary>
    public partial class ucOrgJednotky : UserControl
    {
        /// <summary>
        /// Set to false when naplnDetail refills the form and to true at the start of each detail
        /// save; the save reads it only after setting it.
        /// </summary>
        private Boolean _detailChanged;
        private IZamestnanec _prihlasenyZamestnanec;
        /// <summary>
        /// Current display mode that zmenZobrazeni reads; handlers assign it first and then call
        /// zmenZobrazeni to switch the tabs.
        /// </summary>
        private enTypZobrazeni _typZobrazeni;
        /// <summary>
        /// Mode passed to the constructor; the Unloaded handler copies it back into _typZobrazeni
        /// so the control comes back in the view it was created with.
        /// </summary>
        private enTypZobrazeni _defaultZobrazeni;
        /// <summary>
        /// Unit shown in the detail tab, set only by naplnDetail; the detail save edits this same
        /// object in place before calling Ulozit, and the audit log, the subordinate grid and an
        /// add opened from the detail all read its IdOrgJednotka.
        /// </summary>
        private Syvafen.ORS.Business.OrganizacniJednotka _orgJednotkaDetail;
        private OVM _ovm;
        /// <summary>
        /// True when the add form was opened from a unit's detail: zmenZobrazeni then preselects
        /// that unit as the parent and locks the combo, and the Back handler returns to the detail
        /// instead of the list.
        /// </summary>
        private Boolean _vratitZpetNaDetail;
        /// <summary>
        /// When it has a value, list mode replaces the whole panel with the structure view, and
        /// naplnDetail loads the subordinate units as soon as it fills the form.
        /// </summary>
        private int? _strukturaId;

        /// <summary>
        /// orgJednotka may be null; then nothing is filled and the detail stays empty until a row
        /// is double-clicked. InitializeComponent has to come first because naplnDetail writes into
        /// the named controls, and the fields have to be set before it because naplnDetail reads
        /// _ovm and _strukturaId.
        /// </summary>
        public ucOrgJednotky(IZamestnanec prihlasenyZamestnanec, enTypZobrazeni typZobrazeni, OVM ovm, OrganizacniJednotka orgJednotka, Boolean zpetNaDetail, int? strukturaId = null)
        {
            InitializeComponent();
            this._prihlasenyZamestnanec = prihlasenyZamestnanec;
            this._typZobrazeni = typZobrazeni;
            this._defaultZobrazeni = typZobrazeni;
            this._ovm = ovm;
            this._vratitZpetNaDetail = zpetNaDetail;
            this._strukturaId = strukturaId;

            // Runs before Loaded, so the detail tab already holds data when zmenZobrazeni selects
            // it in Detail mode.
            if (orgJednotka != null) naplnDetail(orgJednotka);
        }

        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            // The tabs are arranged here and not in the constructor, because list mode with a
            // structure id swaps the control out of its Parent, and Parent is set only once the
            // control has been placed into the panel.
            zmenZobrazeni();
        }

        /// <summary>
        /// Při odchodu ze záložky se nastaví default pohled.
        /// </summary>
        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
            // Resetting the mode here also makes zmenZobrazeni reload that mode's data right away;
            // for Prehled that means requerying the list grid.
            this._typZobrazeni = this._defaultZobrazeni;
            zmenZobrazeni();
        }

        /// <summary>
        /// Naplní dataGrid požadovanými daty.
        /// </summary>
        private void refreshOrgJednotky(Boolean zobrazitNeplatneZaznamy)
        {
            try
            {
                // Loads every unit of this control's OVM, and the flag decides whether invalid
                // records are included. On failure the error dialog is shown and the grid keeps
                // whatever source it had before.
                dgOrgJednotky.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamOrgJednotek(zobrazitNeplatneZaznamy, _ovm.IdOVM, null, null, false);
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Naplní podřízené organizační jednotky
        /// </summary>
        private void refreshPodrizeneOrgJednotky(int? idOrgJednotkaNadr, Boolean zobrazitNeplatneZaznamy)
        {
            try
            {
                // The same query as the main list, but with the parent unit id as the third
                // argument, which fills the subordinate grid of the unit in the detail.
                dgPodrizeneOrgJednotky.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamOrgJednotek(zobrazitNeplatneZaznamy, _ovm.IdOVM, idOrgJednotkaNadr, null, false);
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        /// <summary>
        /// Naplní detail daty z objektu.
        /// </summary>
        /// <param name="orgJednotka">Objekt ze kterého se data naplní.</param>
        private void naplnDetail(OrganizacniJednotka orgJednotka)
        {
            // A null unit is ignored, and the previously shown detail and _orgJednotkaDetail stay
            // as they were.
            if (orgJednotka != null)
            {
                this._orgJednotkaDetail = orgJednotka;

                this.txtDetailNazev.Text = this._orgJednotkaDetail.Nazev;
                this.txtDetailNazev2.Text = this._orgJednotkaDetail.Nazev2;
                this.txtDetailKod.Text = this._orgJednotkaDetail.Kod;
                this.txtDetailZkratka.Text = this._orgJednotkaDetail.Zkratka;
                this.txtDetailPopis.Text = this._orgJednotkaDetail.Popis;
                this.txtDetailUtvar.Text = this._orgJednotkaDetail.Utvar;
                this.dpDetaildOd.SelectedDate = this._orgJednotkaDetail.PlatnostOd;
                this.txtDetailDuvodOd.Text = this._orgJednotkaDetail.DuvodOd;
                this.dpDetailDo.SelectedDate = this._orgJednotkaDetail.PlatnostDo;
                this.txtDetailDuvodDo.Text = this._orgJednotkaDetail.DuvodDo;

                // Wait cursor for the combo loads below; each catch resets it to the arrow before
                // opening the modal error box, and the final line resets it on success.
                this.Cursor = Cursors.Wait;

                // Naplnění a výběr nadřízené organizační jednotky.
                try
                {
                    // If this load throws, the combo keeps its former items and the selection loop
                    // below still runs over them.
                    this.cbDetailOrgJednotkaNadr.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamOrgJednotek(false, this._ovm.IdOVM, null, this._orgJednotkaDetail.IdOrgJednotka, true);
                }
                catch (Exception ex)
                {
                    this.Cursor = Cursors.Arrow;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
                // Selects the entry whose IdOrgJednotka equals the stored parent id; with no
                // parent (null or 0) the first pass selects index 0. Example: parent id 12 and
                // items with ids 5 and 12 select index 1. With no match the selection is left
                // untouched, and an empty combo skips the loop.
                for (int i = 0; i < this.cbDetailOrgJednotkaNadr.Items.Count; i++)
                {
                    if (this._orgJednotkaDetail.IdOrgJednotkaNadr == null || this._orgJednotkaDetail.IdOrgJednotkaNadr == 0)
                    {
                        this.cbDetailOrgJednotkaNadr.SelectedIndex = 0;
                        break;
                    }
                    else
                    {
                        if (((Syvafen.ORS.Business.OrganizacniJednotka)this.cbDetailOrgJednotkaNadr.Items[i]).IdOrgJednotka == this._orgJednotkaDetail.IdOrgJednotkaNadr)
                        {
                            this.cbDetailOrgJednotkaNadr.SelectedIndex = i;
                            break;
                        }
                    }
                }

                // Naplnění a výběr adresy.
                try
                {
                    this.cbDetailAdresa.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamAdres(false);
                }
                catch (Exception ex)
                {
                    this.Cursor = Cursors.Arrow;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
                // Same selection rule for the address: a null or 0 IdAdresa selects the first
                // entry, otherwise the entry with the equal IdAdresa, and with no match the
                // selection is left untouched.
                for (int i = 0; i < this.cbDetailAdresa.Items.Count; i++)
                {
                    if (this._orgJednotkaDetail.IdAdresa == null || this._orgJednotkaDetail.IdAdresa == 0)
                    {
                        this.cbDetailAdresa.SelectedIndex = 0;
                        break;
                    }
                    else
                    {
                        if (((Syvafen.ORS.Business.Adresa)this.cbDetailAdresa.Items[i]).IdAdresa == this._orgJednotkaDetail.IdAdresa)
                        {
                            this.cbDetailAdresa.SelectedIndex = i;
                            break;
                        }
                    }
                }

                // Naplnění a výběr typu umístění.
                try
                {
                    this.cbDetailUmisteniTyp.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamUmisteni(true);
                }
                catch (Exception ex)
                {
                    this.Cursor = Cursors.Arrow;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
                // Same rule for the location type, except that the "no location" case is
                // TypUmisteni equal to enUmisteni.Nezarazeno rather than null or 0.
                for (int i = 0; i < this.cbDetailUmisteniTyp.Items.Count; i++)
                {
                    if (this._orgJednotkaDetail.TypUmisteni == (int)enUmisteni.Nezarazeno)
                    {
                        this.cbDetailUmisteniTyp.SelectedIndex = 0;
                        break;
                    }
                    else
                    {
                        if (((Syvafen.ORS.Business.Umisteni)this.cbDetailUmisteniTyp.Items[i]).IdUmisteni == this._orgJednotkaDetail.TypUmisteni)
                        {
                            this.cbDetailUmisteniTyp.SelectedIndex = i;
                            break;
                        }
                    }
                }
                // Has to run after the type combo has its selection, because the object list is
                // chosen from the selected type. Setting SelectedIndex above can already have
                // refilled the object combo through its SelectionChanged handler without an id, so
                // this call with the stored IdUmisteni is the one that decides the selection.
                refreshKomboUmisteniObjektPodleUmisteniTyp(this.cbDetailUmisteniTyp, this.cbDetailUmisteniObjekt, this._orgJednotkaDetail.IdUmisteni);

                // In structure mode the subordinate units load here with invalid records excluded;
                // from the list, OnGridRowDoubleClick reloads them afterwards using the detail
                // checkbox.
                if (_strukturaId.HasValue)
                    refreshPodrizeneOrgJednotky(this._orgJednotkaDetail.IdOrgJednotka, false);

                // Cleared after all fields are filled, so the form counts as unedited right after
                // loading.
                this._detailChanged = false;
                // Called directly with null arguments, which the handler does not read; it reloads
                // the audit log for the unit just stored in _orgJednotkaDetail.
                btnRefreshAuditLog_Click(null, null);
                this.Cursor = Cursors.Arrow;
            }
        }

        /// <summary>
        /// Nastaví rozhraní podle zvoleného typu zobrazení.
        /// </summary>
        private void zmenZobrazeni()
        {
            // The structure swap runs first; the Prehled branch below still runs afterwards and
            // refreshes this control's list even after it has been taken out of the panel.
            if (_typZobrazeni == enTypZobrazeni.Prehled)
            {
                if (_strukturaId.HasValue)
                {
                    // The whole panel content is replaced by the structure view, so with a
                    // structure id the overview returns to that view instead of this list. Once
                    // the control has left its panel (Unloaded), there is nothing to replace.
                    DockPanel parent = this.Parent as DockPanel;
                    if (parent != null)
                    {
                        parent.Children.Clear();
                        parent.Children.Add(new ucLogickaStruktura(null, this._ovm, 8, this._strukturaId));
                    }
                }
            }

            if (this._typZobrazeni == enTypZobrazeni.Novy)
            {
                // Only the add tab stays visible, so the user can leave the form only through its
                // own save or Back buttons.
                this.tabDetail.Visibility = Visibility.Collapsed;
                this.tabList.Visibility = Visibility.Collapsed;
                this.tabAuditLog.Visibility = Visibility.Collapsed;
                this.tabAdd.Visibility = Visibility.Visible;
                this.tabAdd.IsSelected = true;

                // The address combo is refilled from the data source each time add mode is
                // entered, and the first entry is preselected.
                this.cbAddAdresa.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamAdres(false);
                this.cbAddAdresa.SelectedIndex = 0;

                // Re-enabled on every entry because an earlier add from the detail leaves it
                // disabled.
                this.cbAddOrgJednotkaNadr.IsEnabled = true;
                try
                {
                    this.cbAddOrgJednotkaNadr.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamOrgJednotek(false, this._ovm.IdOVM, null, null, true);
                    // From the list the first entry is preselected. From the detail, the loop
                    // selects the entry whose id equals the detail unit's own IdOrgJednotka, so
                    // the new unit becomes its child, and the combo is then locked. Example:
                    // detail unit id 40 and items with ids 1, 40 and 52 select index 1.
                    if (!_vratitZpetNaDetail) 
                        cbAddOrgJednotkaNadr.SelectedIndex = 0;
                    else
                    {
                        for (int i = 0; i < this.cbAddOrgJednotkaNadr.Items.Count; i++)
                        {
                            // A detail unit with id 0 selects the first entry on the first pass.
                            if (this._orgJednotkaDetail.IdOrgJednotka == 0)
                            {
                                this.cbAddOrgJednotkaNadr.SelectedIndex = 0;
                                break;
                            }
                            else
                            {
                                if (((Syvafen.ORS.Business.OrganizacniJednotka)this.cbAddOrgJednotkaNadr.Items[i]).IdOrgJednotka == this._orgJednotkaDetail.IdOrgJednotka)
                                {
                                    this.cbAddOrgJednotkaNadr.SelectedIndex = i;
                                    break;
                                }
                            }                   
                        }
                        // Locked after selection, so the parent stays the unit whose detail
                        // started the add.
                        cbAddOrgJednotkaNadr.IsEnabled = false;
                    }
                }
                catch (Exception ex)
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }

                // The type combo starts at its first entry, and the object combo is then filled
                // for that type with no id, which leaves it at index 0.
                this.cbAddUmisteniTyp.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamUmisteni(true);
                this.cbAddUmisteniTyp.SelectedIndex = 0;
                refreshKomboUmisteniObjektPodleUmisteniTyp(this.cbAddUmisteniTyp, this.cbAddUmisteniObjekt);

                // Focus is posted to the dispatcher at Input priority so it runs after the add tab
                // has been made visible and laid out; focusing a control in a collapsed tab has no
                // effect.
                this.Dispatcher.BeginInvoke(DispatcherPriority.Input, new ThreadStart(delegate
                {
                    this.txtAddNazev.Focus();
                }));
                return;
            }

            if (this._typZobrazeni == enTypZobrazeni.Detail)
            {
                this.tabAdd.Visibility = Visibility.Collapsed;
                this.tabList.Visibility = Visibility.Collapsed;
                this.tabDetail.Visibility = Visibility.Visible;
                this.tabAuditLog.Visibility = Visibility.Visible;

                // In detail mode the parent and location combos cannot be changed, so the detail
                // save writes back the values that naplnDetail selected in them.
                this.cbDetailOrgJednotkaNadr.IsEnabled
                    = this.cbDetailUmisteniTyp.IsEnabled
                    = this.cbDetailUmisteniObjekt.IsEnabled
                    = false;

                this.tabDetail.IsSelected = true;
                return;
            }

            // Runs both for a plain list and after the structure swap above; the list is reloaded
            // with the current state of the invalid-records checkbox.
            if (this._typZobrazeni == enTypZobrazeni.Prehled)
            {
                this.tabAdd.Visibility = Visibility.Collapsed;
                this.tabDetail.Visibility = Visibility.Collapsed;
                this.tabAuditLog.Visibility = Visibility.Collapsed;
                this.tabList.Visibility = Visibility.Visible;
                // Convert.ToBoolean turns a null IsChecked into false, so an undecided checkbox
                // counts as unchecked.
                refreshOrgJednotky(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));

                this.tabList.IsSelected = true;
            }
        }

        /// <summary>
        /// Naplní kombo pro zobrazení Objektu
        /// na základě vybraného Typu umístění.
        /// </summary>
        /// <param name="idUmisteni">Identifikátor umístění, které se má vybrat.</param>
        private void refreshKomboUmisteniObjektPodleUmisteniTyp(ComboBox komboUmisteniTyp, ComboBox komboUmisteniObjekt, int? idUmisteni = null)
        {
            // Without a selected type the method returns at once, before it changes the cursor or
            // the object combo.
            if (((Syvafen.ORS.Business.Umisteni)komboUmisteniTyp.SelectedItem) == null) return;
            this.Cursor = Cursors.Wait;

            var nezarazeno = new string[] { "nezařazeno" };
            // ItemsSource has to be cleared before Items.Clear, because WPF throws when Items is
            // changed while ItemsSource is set.
            komboUmisteniObjekt.ItemsSource = null;
            komboUmisteniObjekt.Items.Clear();
            // The "not classified" type gets a single string item, and the empty DisplayMemberPath
            // makes the combo show the string itself.
            if (((Syvafen.ORS.Business.Umisteni)komboUmisteniTyp.SelectedItem).IdUmisteni == (int)enUmisteni.Nezarazeno)
            {
                komboUmisteniObjekt.DisplayMemberPath = "";
                komboUmisteniObjekt.Items.Clear();
                komboUmisteniObjekt.ItemsSource = nezarazeno;
            }
            // Each other type sets SelectedValuePath to its own id property and loads that kind of
            // object for this OVM; the type id chooses which list fills the combo.
            if (((Syvafen.ORS.Business.Umisteni)komboUmisteniTyp.SelectedItem).IdUmisteni == (int)enUmisteni.Areal)
            {
                komboUmisteniObjekt.SelectedValuePath = "IdAreal";
                komboUmisteniObjekt.DisplayMemberPath = "Nazev";
                try
                {
                    komboUmisteniObjekt.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamArealu(true, this._ovm.IdOVM, true);
                }
                catch (Exception ex)
                {
                    this.Cursor = Cursors.Arrow;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
            }
            if (((Syvafen.ORS.Business.Umisteni)komboUmisteniTyp.SelectedItem).IdUmisteni == (int)enUmisteni.Budova)
            {
                komboUmisteniObjekt.SelectedValuePath = "IdBudova";
                komboUmisteniObjekt.DisplayMemberPath = "Nazev";
                try
                {
                    komboUmisteniObjekt.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamBudov(true, this._ovm.IdOVM, null, true);
                }
                catch (Exception ex)
                {
                    this.Cursor = Cursors.Arrow;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
            }
            if (((Syvafen.ORS.Business.Umisteni)komboUmisteniTyp.SelectedItem).IdUmisteni == (int)enUmisteni.CastBudovy)
            {
                komboUmisteniObjekt.SelectedValuePath = "IdCastBudovy";
                komboUmisteniObjekt.DisplayMemberPath = "Nazev";
                try
                {
                    komboUmisteniObjekt.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamCastiBudov(true, this._ovm.IdOVM, null, true);
                }
                catch (Exception ex)
                {
                    this.Cursor = Cursors.Arrow;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
            }
            if (((Syvafen.ORS.Business.Umisteni)komboUmisteniTyp.SelectedItem).IdUmisteni == (int)enUmisteni.Misnost)
            {
                komboUmisteniObjekt.SelectedValuePath = "IdMistnost";
                komboUmisteniObjekt.DisplayMemberPath = "Nazev";
                try
                {
                    komboUmisteniObjekt.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamMistnosti(true, this._ovm.IdOVM, null, null, true);
                }
                catch (Exception ex)
                {
                    this.Cursor = Cursors.Arrow;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
            }
            if (((Syvafen.ORS.Business.Umisteni)komboUmisteniTyp.SelectedItem).IdUmisteni == (int)enUmisteni.Stanoviste)
            {
                komboUmisteniObjekt.SelectedValuePath = "IdStanoviste";
                komboUmisteniObjekt.DisplayMemberPath = "Nazev";
                try
                {
                    komboUmisteniObjekt.ItemsSource = Syvafen.ORS.Data.Seznamy.DejSeznamStanovist(true, this._ovm.IdOVM, null);
                }
                catch (Exception ex)
                {
                    this.Cursor = Cursors.Arrow;
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
            }

            // With no id to restore (null or 0), the first entry is selected and the method ends
            // here.
            if (idUmisteni == null || idUmisteni == 0)
            {
                komboUmisteniObjekt.SelectedIndex = 0;
                this.Cursor = Cursors.Arrow;
                return;
            }
            else
            {
                // Compares each entry with idUmisteni, using the id property that matches the type
                // combo's SelectedValue cast to enUmisteni. The loop has no break after a match,
                // so when several entries match, the last one stays selected. Example: type
                // Budova, idUmisteni 7 and items with ids 3 and 7 select index 1.
                for (int i = 0; i < komboUmisteniObjekt.Items.Count; i++)
                {
                    if (idUmisteni == 0)
                    {
                        komboUmisteniObjekt.SelectedIndex = 0;
                        break;
                    }
                    else
                    {
                        switch ((Syvafen.ORS.Business.enUmisteni)komboUmisteniTyp.SelectedValue)
                        {
                            // For "not classified" the single string entry at index 0 is selected
                            // on each pass.
                            case (Syvafen.ORS.Business.enUmisteni.Nezarazeno):
                                {
                                    komboUmisteniObjekt.SelectedIndex = 0;
                                } break;
                            case (Syvafen.ORS.Business.enUmisteni.Areal):
                                {
                                    if (((Syvafen.ORS.Business.Areal)komboUmisteniObjekt.Items[i]).IdAreal == idUmisteni)
                                    {
                                        komboUmisteniObjekt.SelectedIndex = i;
                                    }
                                } break;
                            case (Syvafen.ORS.Business.enUmisteni.Budova):
                                {
                                    if (((Syvafen.ORS.Business.Budova)komboUmisteniObjekt.Items[i]).IdBudova == idUmisteni)
                                    {
                                        komboUmisteniObjekt.SelectedIndex = i;
                                    }
                                } break;
                            case (Syvafen.ORS.Business.enUmisteni.CastBudovy):
                                {
                                    if (((Syvafen.ORS.Business.CastBudovy)komboUmisteniObjekt.Items[i]).IdCastBudovy == idUmisteni)
                                    {
                                        komboUmisteniObjekt.SelectedIndex = i;
                                    }
                                } break;
                            case (Syvafen.ORS.Business.enUmisteni.Misnost):
                                {
                                    if (((Syvafen.ORS.Business.Mistnost)komboUmisteniObjekt.Items[i]).IdMistnost == idUmisteni)
                                    {
                                        komboUmisteniObjekt.SelectedIndex = i;
                                    }
                                } break;
                            case (Syvafen.ORS.Business.enUmisteni.Stanoviste):
                                {
                                    if (((Syvafen.ORS.Business.Stanoviste)komboUmisteniObjekt.Items[i]).IdStanoviste == idUmisteni)
                                    {
                                        komboUmisteniObjekt.SelectedIndex = i;
                                    }
                                } break;
                        }
                    }
                }
            }

            // Reached after the search loop; the early return for an empty id resets the cursor on
            // its own path.
            this.Cursor = Cursors.Arrow;
        }

        /// <summary>
        /// Obsluha události Dvojklik na řádek Gridu.
        /// </summary>
        private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            // Works from the grid's current SelectedItem, which is the unit that gets opened.
            ORS.Business.OrganizacniJednotka orgJednotka = (ORS.Business.OrganizacniJednotka)this.dgOrgJednotky.SelectedItem;
            if (orgJednotka != null)
            {
                // Order matters: zmenZobrazeni shows the detail tabs, naplnDetail fills them and
                // sets _orgJednotkaDetail, and the subordinate refresh then uses that unit
                // together with the detail checkbox.
                this._typZobrazeni = enTypZobrazeni.Detail;
                this.tabDetail.IsEnabled = true;
                this.zmenZobrazeni();
                this.naplnDetail(orgJednotka);
                this.refreshPodrizeneOrgJednotky(orgJednotka.IdOrgJednotka, Convert.ToBoolean(this.checkDetailOrgJednotkyPlatneZaznamy.IsChecked));
                this.tabDetail.IsSelected = true;
                e.Handled = true;
            }
            else
            {
                // With no selected row the detail tab is disabled and the list stays selected.
                this.tabDetail.IsEnabled = false;
                this.tabDetail.IsSelected = false;
                this.tabList.IsSelected = true;
            }
        }

        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            this.Cursor = Cursors.Wait;
            // Requeries the list with the checkbox's current value.
            refreshOrgJednotky(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
            this.Cursor = Cursors.Arrow;
        }

        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            this.Cursor = Cursors.Wait;
            // Requeries the list with the same checkbox value as the checkbox handler, so newly
            // stored or invalidated units appear.
            refreshOrgJednotky(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
            this.Cursor = Cursors.Arrow;
        }

        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            this._typZobrazeni = enTypZobrazeni.Novy;
            // The flag is cleared before zmenZobrazeni uses it, so an add started from the list
            // does not preselect and lock a parent.
            this._vratitZpetNaDetail = false;
            this.zmenZobrazeni();
        }

        private void cbDetailUmisteniTyp_SelectionChanged(object sender, RoutedEventArgs e)
        {
            this.Cursor = Cursors.Wait;
            // A manual type change refills the object combo with no id to restore, so its first
            // entry gets selected.
            refreshKomboUmisteniObjektPodleUmisteniTyp(this.cbDetailUmisteniTyp, this.cbDetailUmisteniObjekt);
            this.Cursor = Cursors.Arrow;
        }

        /// <summary>
        /// Návrat do přehledu.
        /// </summary>
        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            // After an add opened from the detail, Back goes to the detail and clears the flag; in
            // every other case it goes to the list, which in structure mode swaps the panel to the
            // structure view.
            if (this._vratitZpetNaDetail)
            {
                this._typZobrazeni = enTypZobrazeni.Detail;
                this.zmenZobrazeni();
                this._vratitZpetNaDetail = false;
            }
            else
            {
                this._typZobrazeni = enTypZobrazeni.Prehled;
                this.zmenZobrazeni();
            }
        }

        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            // Set before the name check, so the save block below runs whenever the name is filled.
            this._detailChanged = true;

            // The name is the only required field; when it is empty, a message box is shown and
            // nothing is written to the object.
            if (String.IsNullOrEmpty(this.txtDetailNazev.Text))
            {
                MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                return;
            }

            if (this._detailChanged)
            {
                try
                {
                    // If no unit has been loaded into the detail, the save does nothing.
                    if (this._orgJednotkaDetail != null)
                    {
                        this._orgJednotkaDetail.Nazev = this.txtDetailNazev.Text;
                        this._orgJednotkaDetail.Nazev2 = this.txtDetailNazev2.Text;
                        this._orgJednotkaDetail.Kod = this.txtDetailKod.Text;
                        this._orgJednotkaDetail.Zkratka = this.txtDetailZkratka.Text;
                        this._orgJednotkaDetail.Popis = this.txtDetailPopis.Text;
                        this._orgJednotkaDetail.Utvar = this.txtDetailUtvar.Text;
                        // An empty combo or one with no selection writes 0 as the parent id, and
                        // the address below follows the same rule.
                        this._orgJednotkaDetail.IdOrgJednotkaNadr = this.cbDetailOrgJednotkaNadr.Items.Count > 0 && this.cbDetailOrgJednotkaNadr.SelectedItem != null ? ((Syvafen.ORS.Business.OrganizacniJednotka)this.cbDetailOrgJednotkaNadr.SelectedItem).IdOrgJednotka : 0;
                        this._orgJednotkaDetail.IdAdresa = this.cbDetailAdresa.Items.Count > 0 && this.cbDetailAdresa.SelectedItem != null ? ((Syvafen.ORS.Business.Adresa)this.cbDetailAdresa.SelectedItem).IdAdresa : 0;

                        this._orgJednotkaDetail.TypUmisteni = this.cbDetailUmisteniTyp.Items.Count > 0 && this.cbDetailUmisteniTyp.SelectedItem != null ? ((Syvafen.ORS.Business.Umisteni)this.cbDetailUmisteniTyp.SelectedItem).IdUmisteni : 0;
                        // TypUmisteni chooses which object class the location id is read from,
                        // matching the list that refreshKomboUmisteniObjektPodleUmisteniTyp loaded
                        // for the same type. A type value that matches no case leaves IdUmisteni
                        // as naplnDetail loaded it.
                        switch ((Syvafen.ORS.Business.enUmisteni)this._orgJednotkaDetail.TypUmisteni)
                        {
                            case (Syvafen.ORS.Business.enUmisteni.Nezarazeno):
                                {
                                    this._orgJednotkaDetail.IdUmisteni = 0;
                                } break;
                            case (Syvafen.ORS.Business.enUmisteni.Areal):
                                {
                                    this._orgJednotkaDetail.IdUmisteni = this.cbDetailUmisteniObjekt.Items.Count > 0 && this.cbDetailUmisteniObjekt.SelectedItem != null ? ((Syvafen.ORS.Business.Areal)this.cbDetailUmisteniObjekt.SelectedItem).IdAreal : 0;
                                } break;
                            case (Syvafen.ORS.Business.enUmisteni.Budova):
                                {
                                    this._orgJednotkaDetail.IdUmisteni = this.cbDetailUmisteniObjekt.Items.Count > 0 && this.cbDetailUmisteniObjekt.SelectedItem != null ? ((Syvafen.ORS.Business.Budova)this.cbDetailUmisteniObjekt.SelectedItem).IdBudova : 0;
                                } break;
                            case (Syvafen.ORS.Business.enUmisteni.CastBudovy):
                                {
                                    this._orgJednotkaDetail.IdUmisteni = this.cbDetailUmisteniObjekt.Items.Count > 0 && this.cbDetailUmisteniObjekt.SelectedItem != null ? ((Syvafen.ORS.Business.CastBudovy)this.cbDetailUmisteniObjekt.SelectedItem).IdCastBudovy : 0;
                                } break;
                            case (Syvafen.ORS.Business.enUmisteni.Misnost):
                                {
                                    this._orgJednotkaDetail.IdUmisteni = this.cbDetailUmisteniObjekt.Items.Count > 0 && this.cbDetailUmisteniObjekt.SelectedItem != null ? ((Syvafen.ORS.Business.Mistnost)this.cbDetailUmisteniObjekt.SelectedItem).IdMistnost : 0;
                                } break;
                            case (Syvafen.ORS.Business.enUmisteni.Stanoviste):
                                {
                                    this._orgJednotkaDetail.IdUmisteni = this.cbDetailUmisteniObjekt.Items.Count > 0 && this.cbDetailUmisteniObjekt.SelectedItem != null ? ((Syvafen.ORS.Business.Stanoviste)this.cbDetailUmisteniObjekt.SelectedItem).IdStanoviste : 0;
                                } break;
                        }

                        this._orgJednotkaDetail.PlatnostOd = this.dpDetaildOd.SelectedDate;
                        this._orgJednotkaDetail.DuvodOd = this.txtDetailDuvodOd.Text;
                        this._orgJednotkaDetail.PlatnostDo = this.dpDetailDo.SelectedDate;
                        this._orgJednotkaDetail.DuvodDo = this.txtDetailDuvodDo.Text;
                        // Persists the edited object; if it throws, the values already copied onto
                        // _orgJednotkaDetail stay on it, the error dialog is shown and the detail
                        // stays open.
                        this._orgJednotkaDetail.Ulozit();

                        
                        // After a successful save, the Back handler decides whether to go to the
                        // list or to the detail.
                        this.btnZpet_Click(this, e);
                        e.Handled = true;
                    }
                }
                catch (Exception ex)
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
                }
            }
        }


        private void checkDetailOrgJednotkyPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            this.Cursor = Cursors.Wait;
            // Reloads the subordinate grid of the unit currently in the detail, using this
            // checkbox's value.
            this.refreshPodrizeneOrgJednotky(this._orgJednotkaDetail.IdOrgJednotka, Convert.ToBoolean(this.checkDetailOrgJednotkyPlatneZaznamy.IsChecked));
            this.Cursor = Cursors.Arrow;
        }

        private void btnDetailOrgJednotkyObnovit_Click(object sender, RoutedEventArgs e)
        {
            this.Cursor = Cursors.Wait;
            // Same reload as the checkbox handler, for refreshing the subordinate grid on demand.
            this.refreshPodrizeneOrgJednotky(this._orgJednotkaDetail.IdOrgJednotka, Convert.ToBoolean(this.checkDetailOrgJednotkyPlatneZaznamy.IsChecked));
            this.Cursor = Cursors.Arrow;
        }

        /// <summary>
        /// Při kliknutí na tlačítko pro vytvoření nové organizační jednotky u aktuální organizační jednotky.
        /// </summary>
        private void btnDetailOrgJednotkyPridat_Click(object sender, RoutedEventArgs e)
        {
            // The flag is set before zmenZobrazeni because add mode reads it to preselect and lock
            // the current unit as the parent.
            this._typZobrazeni = enTypZobrazeni.Novy;
            this._vratitZpetNaDetail = true;
            this.zmenZobrazeni();
            e.Handled = true;
        }


        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            this.Cursor = Cursors.Wait;
            try
            {
                // Loads the audit entries for the OrganizacniJednotka class and the detail unit's
                // id.
                this.dgAuditLog.ItemsSource = Syvafen.IDM.Data.Seznamy.DejAuditLog(enTrida.OrganizacniJednotka, _orgJednotkaDetail.IdOrgJednotka);
            }
            catch (Exception ex)
            {
                this.Cursor = Cursors.Arrow;
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
            this.Cursor = Cursors.Arrow;
        }


        private void cbAddUmisteniTyp_SelectionChanged(object sender, RoutedEventArgs e)
        {
            // A type change in the add form refills its object combo with no id, so the first
            // entry is selected.
            refreshKomboUmisteniObjektPodleUmisteniTyp(this.cbAddUmisteniTyp, this.cbAddUmisteniObjekt);
        }

        private void btnPridatSaveNovy_Click(object sender, RoutedEventArgs e)
        {
            // Same requirement as the detail save: an empty name shows the message box and nothing
            // is created.
            if (String.IsNullOrEmpty(this.txtAddNazev.Text))
            {
                MessageBox.Show("Objekt, který se snažíte uložit, má chybně vyplněné vstupní parametry.", "Chybně vyplněný formulář", MessageBoxButton.OK, MessageBoxImage.Hand);
                return;
            }

            try
            {
                // A new unit takes its OVM id from this control and all other fields from the add
                // form, using the same combo rules as the detail save, where empty or unselected
                // combos give 0.
                var orgJednotka = new Syvafen.ORS.Business.OrganizacniJednotka();
                orgJednotka.IdOvm = this._ovm.IdOVM;
                orgJednotka.Nazev = this.txtAddNazev.Text;
                orgJednotka.Nazev2 = this.txtAddNazev2.Text;
                orgJednotka.Popis = this.txtAddPopis.Text;
                orgJednotka.Kod = this.txtAddKod.Text;
                orgJednotka.Zkratka = this.txtAddZkratka.Text;
                orgJednotka.Popis = this.txtAddPopis.Text;
                orgJednotka.Utvar = this.txtAddUtvar.Text;
                orgJednotka.IdOrgJednotkaNadr = this.cbAddOrgJednotkaNadr.Items.Count > 0 && this.cbAddOrgJednotkaNadr.SelectedItem != null ? ((Syvafen.ORS.Business.OrganizacniJednotka)this.cbAddOrgJednotkaNadr.SelectedItem).IdOrgJednotka : 0;
                orgJednotka.IdAdresa = this.cbAddAdresa.Items.Count > 0 && this.cbAddAdresa.SelectedItem != null ? ((Syvafen.ORS.Business.Adresa)this.cbAddAdresa.SelectedItem).IdAdresa : 0;

                orgJednotka.TypUmisteni = this.cbAddUmisteniTyp.Items.Count > 0 && this.cbAddUmisteniTyp.SelectedItem != null ? ((Syvafen.ORS.Business.Umisteni)this.cbAddUmisteniTyp.SelectedItem).IdUmisteni : 0;
                // The location id is read through the class that matches the chosen type; for "not
                // classified" it is 0.
                switch ((Syvafen.ORS.Business.enUmisteni)orgJednotka.TypUmisteni)
                {
                    case (Syvafen.ORS.Business.enUmisteni.Nezarazeno):
                        {
                            orgJednotka.IdUmisteni = 0;
                        } break;
                    case (Syvafen.ORS.Business.enUmisteni.Areal):
                        {
                            orgJednotka.IdUmisteni = this.cbAddUmisteniObjekt.Items.Count > 0 && this.cbAddUmisteniObjekt.SelectedItem != null ? ((Syvafen.ORS.Business.Areal)this.cbAddUmisteniObjekt.SelectedItem).IdAreal : 0;
                        } break;
                    case (Syvafen.ORS.Business.enUmisteni.Budova):
                        {
                            orgJednotka.IdUmisteni = this.cbAddUmisteniObjekt.Items.Count > 0 && this.cbAddUmisteniObjekt.SelectedItem != null ? ((Syvafen.ORS.Business.Budova)this.cbAddUmisteniObjekt.SelectedItem).IdBudova : 0;
                        } break;
                    case (Syvafen.ORS.Business.enUmisteni.CastBudovy):
                        {
                            orgJednotka.IdUmisteni = this.cbAddUmisteniObjekt.Items.Count > 0 && this.cbAddUmisteniObjekt.SelectedItem != null ? ((Syvafen.ORS.Business.CastBudovy)this.cbAddUmisteniObjekt.SelectedItem).IdCastBudovy : 0;
                        } break;
                    case (Syvafen.ORS.Business.enUmisteni.Misnost):
                        {
                            orgJednotka.IdUmisteni = this.cbAddUmisteniObjekt.Items.Count > 0 && this.cbAddUmisteniObjekt.SelectedItem != null ? ((Syvafen.ORS.Business.Mistnost)this.cbAddUmisteniObjekt.SelectedItem).IdMistnost : 0;
                        } break;
                    case (Syvafen.ORS.Business.enUmisteni.Stanoviste):
                        {
                            orgJednotka.IdUmisteni = this.cbAddUmisteniObjekt.Items.Count > 0 && this.cbAddUmisteniObjekt.SelectedItem != null ? ((Syvafen.ORS.Business.Stanoviste)this.cbAddUmisteniObjekt.SelectedItem).IdStanoviste : 0;
                        } break;
                }

                orgJednotka.PlatnostOd = this.dpAddPlatnostOd.SelectedDate;
                orgJednotka.DuvodOd = this.txtAddDuvodOd.Text;
                orgJednotka.PlatnostDo = this.dpAddPlatnostDo.SelectedDate;
                orgJednotka.DuvodDo = this.txtAddDuvodDo.Text;
                // Once this succeeds, the form is cleared and the control leaves add mode; if it
                // throws, the form keeps its input for another attempt.
                orgJednotka.Ulozit();

                // When a detail unit exists, its subordinate grid is reloaded so a unit added
                // under it shows up on return to the detail.
                if(this._orgJednotkaDetail != null)  this.refreshPodrizeneOrgJednotky(this._orgJednotkaDetail.IdOrgJednotka, Convert.ToBoolean(this.checkDetailOrgJednotkyPlatneZaznamy.IsChecked));
                // Clears the inputs so the next add starts empty; the combos go back to their
                // first entries, while zmenZobrazeni reloads their lists on the next add anyway.
                this.dpAddPlatnostOd.SelectedDate = null;
                this.dpAddPlatnostDo.SelectedDate = null;
                this.txtAddNazev.Clear();
                this.txtAddNazev2.Clear();
                this.txtAddKod.Clear();
                this.txtAddUtvar.Clear();
                this.txtAddZkratka.Clear();
                this.txtAddPopis.Clear();
                this.txtAddDuvodOd.Clear();
                this.txtAddDuvodDo.Clear();
                this.cbAddAdresa.SelectedIndex = 0;
                this.cbAddOrgJednotkaNadr.SelectedIndex = 0;
                this.cbAddUmisteniObjekt.SelectedIndex = 0;
                // Back then returns to the detail when the add started there, and to the list
                // otherwise.
                this.btnZpet_Click(this, e);
                e.Handled = true;
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.eIconStyle.Chyba, "Chyba");
            }
        }

        private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            // Invalidates the detail unit and returns to the list, whose reload follows the
            // invalid-records checkbox.
            _orgJednotkaDetail.Zneplatnit();
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }
    }
}

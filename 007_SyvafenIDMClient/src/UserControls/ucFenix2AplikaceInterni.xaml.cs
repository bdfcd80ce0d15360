/*
 * Lists internal applications in a grid and switches the control between an overview, an add form
 * and a detail form, each kept on its own tab. The current view is held in _typZobrazeni, and
 * zmenZobrazeni applies it, so every handler sets the field first and then calls that method.
 * Opening a row stores the selected Fenix2JadAplikace in _aplikaceDetail, fills the detail form,
 * locks controls by validity and by inclusion in Fenix .NET, loads the audit log and hosts a
 * permissions control. Both save buttons go through OveritHodnotyFormularePredUlozenim before the
 * data object stores itself, and invalidation refuses any application already included in Fenix
 * .NET.
 */
using Syvafen.Core.Data;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Data;
using System;
using System.Linq;
using System.Threading;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media;
using System.Windows.Media.Imaging;
using System.Windows.Threading;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucFenix2AplikaceInterni.xaml
    /// </summary>
    public partial class ucFenix2AplikaceInterni : UserControl
    {
        /// <summary>
        /// View currently shown; zmenZobrazeni reads it, so it must be assigned before each call to
        /// that method.
        /// </summary>
        private enTypZobrazeni _typZobrazeni;
        /// <summary>
        /// View applied when the control is loaded.
        /// </summary>
        private enTypZobrazeni _defaultZobrazeni = enTypZobrazeni.Prehled;
        /// <summary>
        /// Application shown in the detail form; naplnDetail assigns it when a row is opened, and
        /// it stays null until then, so detail save, detail invalidation and the lock logic all
        /// depend on a row having been opened first.
        /// </summary>
        private Fenix2JadAplikace _aplikaceDetail = null;
        /// <summary>
        /// When it has a value, returning to the overview swaps this whole control for
        /// ucFenix2Skupiny in the parent DockPanel instead of showing the list tab.
        /// </summary>
        private int? _strukturaId;
        /// <summary>
        /// Border brush captured on load so validation can restore borders it has painted red; it
        /// is null before Loaded runs.
        /// </summary>
        private Brush _defaultBorderBrush;

        public ucFenix2AplikaceInterni()
        {
            InitializeComponent();
        }

        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {

            // zmenZobrazeni with the overview view already fills the grid using the checkbox
            // state.
            _typZobrazeni = _defaultZobrazeni;
            zmenZobrazeni();
            // Captured after the view switch but before any validation can paint this border red.
            _defaultBorderBrush = txtDetailNazev.BorderBrush; // Store the default border brush
            // Reloads the grid passing false whatever the checkbox shows.
            refreshAplikace(false);
        }

        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
        }

        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            // Convert.ToBoolean turns a null IsChecked into false, so an indeterminate checkbox
            // behaves like an unchecked one.
            refreshAplikace(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            refreshAplikace(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            // The add view clears the add form and pre-fills a suggested type value.
            _typZobrazeni = enTypZobrazeni.Novy;
            zmenZobrazeni();
        }

        private void refreshAplikace(bool zobrazitNeplatneZaznamy)
        {
            // Replaces the whole grid source on each call; the flag decides whether invalidated
            // records are included.
            dgAplikaceInterni.ItemsSource = Fenix2JadAplikaceData.SeznamVsechInternichAplikaciFenix2(zobrazitNeplatneZaznamy, null);
        }

        /// <summary>
        /// Chooses its path by the exact runtime type of sender: a MenuItem acts on every selected
        /// grid row, a Button acts on the application open in the detail form. The prompt wording
        /// follows the selection count, for example three selected rows give "označené aplikace",
        /// one gives "označenou aplikaci".
        /// </summary>
        private void AplikaceInterniZneplatnit(object sender)
        {
            string prefixSingular = "označenou ";
            string suffixSingular = "aplikaci ";
            string nazev = sender.GetType() == typeof(MenuItem) ? prefixSingular : "";

            // GetType comparison matches only MenuItem itself, not a subclass; with no row
            // selected nothing happens on this path.
            if (sender.GetType() == typeof(MenuItem) && dgAplikaceInterni.SelectedItem != null)
            {
                // Use this code for interní aplikace selected in the grid and invalidated from its context MenuItem.
                prefixSingular = dgAplikaceInterni.SelectedItems.Count > 1 ? "označené " : "označenou ";
                suffixSingular = dgAplikaceInterni.SelectedItems.Count > 1 ? "aplikace " : "aplikaci ";
                nazev = sender.GetType() == typeof(MenuItem) ? prefixSingular : "";

                if (MessageBox.Show("Chcete skutečně zneplatnit " + nazev + suffixSingular + " ?",
                    "Zneplatnění interní aplikace",
                    MessageBoxButton.YesNo,
                    MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.Yes)
                {
                    // Rows already invalid are skipped. The first valid row that is included in
                    // Fenix .NET shows an error and returns, so rows before it in the selection
                    // stay invalidated while the grid is not reloaded.
                    for (int i = 0; i < dgAplikaceInterni.SelectedItems.Count; i++)
                    {
                        Fenix2JadAplikace Aplikace = (Fenix2JadAplikace)dgAplikaceInterni.SelectedItems[i];
                        if (Aplikace.JeAktualnePlatny)
                        {
                            if (Aplikace.JeZarazenaDoFenixu)
                            {
                                MessageBox.Show($"Interní aplikace '{Aplikace.Nazev}' je zařazena do aplikací Fenix .NET ! Aplikaci nelze zneplatnit",
                                  "Chybně vyplněné hodnoty",
                                  MessageBoxButton.OK,
                                  MessageBoxImage.Error);
                                return;
                            }
                            else
                            {
                                Aplikace.Zneplatnit();
                            }
                        }
                    }
                    // Reloads with the current checkbox state so newly invalidated rows disappear
                    // or show as invalid.
                    refreshAplikace(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));

                    if (sender is Button)
                    {
                        _typZobrazeni = enTypZobrazeni.Prehled;
                        zmenZobrazeni();
                    }
                }
            }

            // Detail path: the empty prefix makes the prompt read "zneplatnit aplikaci". The
            // question is asked only while the opened application is still valid; an application
            // in Fenix .NET gets an error after confirmation and the detail view stays open.
            if (sender.GetType() == typeof(Button))
            {
                // Use this code for interní aplikace invalidated from the Detail Button [btnZneplatnit].
                nazev = "";

                if (_aplikaceDetail.JeAktualnePlatny)
                {
                    if (MessageBox.Show("Chcete skutečně zneplatnit " + nazev + suffixSingular + " ?",
                            "Zneplatnění interní aplikace",
                            MessageBoxButton.YesNo,
                            MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.Yes)
                    {
                        if (_aplikaceDetail.JeZarazenaDoFenixu)
                        {
                            MessageBox.Show($"Tato interní aplikace je zařazena do aplikací Fenix .NET ! Aplikaci nelze zneplatnit",
                              "Chybně vyplněné hodnoty",
                              MessageBoxButton.OK,
                              MessageBoxImage.Error);
                            return;
                        }
                        else
                        {
                            _aplikaceDetail.Zneplatnit();
                            // Returning to the overview also reloads the grid, so no separate
                            // refresh is needed here.
                            _typZobrazeni = enTypZobrazeni.Prehled;
                            zmenZobrazeni();
                        }
                    }
                }
            }
        }

        /// <summary>
        /// The sender is this Button, so AplikaceInterniZneplatnit takes its detail path.
        /// </summary>
        private void btnZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            AplikaceInterniZneplatnit(sender);
        }

        /// <summary>
        /// Checks the add form, or the detail form when detail is true, and returns false at the
        /// first failure after a message, a red border and focus on the offending control. Order:
        /// required name, integer type, unique name, unique type, type locked for Fenix .NET, Od
        /// not in the future, Do after Od. detailAplikaceTyp and idDetailAplikace are the stored
        /// type and id of the edited record.
        /// </summary>
        private bool OveritHodnotyFormularePredUlozenim(bool detail = false, int detailAplikaceTyp = 0, int idDetailAplikace = 0)
        {
            string NazevControlu = string.Empty;

            Control _controlWithError = new Control();

            // Borders of both forms are reset so red marks from an earlier attempt do not linger.
            txtDetailNazev.BorderBrush = _defaultBorderBrush;
            txtDetailTyp.BorderBrush = _defaultBorderBrush;

            txtAddNazev.BorderBrush = _defaultBorderBrush;
            txtAddTyp.BorderBrush = _defaultBorderBrush;

            if (detail)
            {
                if (string.IsNullOrEmpty(txtDetailNazev.Text.Trim()))
                {
                    txtDetailNazev.BorderBrush = System.Windows.Media.Brushes.Red;
                    _controlWithError = txtDetailNazev;
                    NazevControlu = "Název";
                }

            }
            else
            {
                // The add name box gets its red border below, together with the focus.
                if (string.IsNullOrEmpty(txtAddNazev.Text.Trim()))
                {
                    _controlWithError = txtAddNazev;
                    NazevControlu = "Název";
                }
            }

            if (!string.IsNullOrEmpty(NazevControlu))
            {
                MessageBox.Show("Položka " + NazevControlu + " je povinná !",
                                "Chybně vyplněné hodnoty",
                                MessageBoxButton.OK,
                                MessageBoxImage.Error);
                if (_controlWithError != null)
                {
                    _controlWithError.BorderBrush = System.Windows.Media.Brushes.Red;
                    _controlWithError.Focus();
                }

                return false;
            }

            // Test na integritu číselných polí
            _controlWithError = !detail ? txtAddTyp : txtDetailTyp;

            // int.Parse throws for empty text, non-digits or values outside the Int32 range, e.g.
            // "12a" or "3000000000", and any such exception becomes this error message.
            try
            {
                int.Parse(((TextBox)_controlWithError).Text.Trim());
            }
            catch (Exception)
            {
                NazevControlu = "Typ aplikace";

                _controlWithError.BorderBrush = System.Windows.Media.Brushes.Red;
                MessageBox.Show("Položka " + NazevControlu + " neobsahuje celočíselnou hodnotu !",
                    "Chybně vyplněné hodnoty",
                    MessageBoxButton.OK,
                    MessageBoxImage.Error);
                _controlWithError.Focus();

                return false;
            }

            string tmpNazev = detail ? txtDetailNazev.Text.Trim() : txtAddNazev.Text.Trim();

            // Test na unikátnost Nazvu
            int tmpIdInterniAplikaceExisting = 0;
            // The code treats the returned value as the id of an existing application with this
            // name and 0 as none found.
            tmpIdInterniAplikaceExisting = Fenix2JadAplikaceData.ExistujeAplikaceInterniPodleNazvu(tmpNazev, true);

            // Editing record 7: a lookup returning 7 is the record itself and is cleared to 0,
            // while a lookup returning 9 stays a conflict.
            if (detail && idDetailAplikace > 0) // Pokud aktualizuju záznam, ale nezaměňuju Název, tak není nezbytně nutné kontrolu provádět.
                tmpIdInterniAplikaceExisting = tmpIdInterniAplikaceExisting == idDetailAplikace ? 0 : tmpIdInterniAplikaceExisting;

            _controlWithError = detail ? txtDetailNazev : txtAddNazev;

            if (tmpIdInterniAplikaceExisting != 0)
            {
                _controlWithError.BorderBrush = System.Windows.Media.Brushes.Red;

                MessageBox.Show("Platná interní aplikace Fenix .NET s tímto názvem už existuje !",
                                    "Chybně vyplněné hodnoty",
                                    MessageBoxButton.OK,
                                    MessageBoxImage.Error);
                _controlWithError.Focus();

                return false;
            }

            // Test na unikátnost PJH - TypInterniAplikace
            _controlWithError = !detail ? txtAddTyp : txtDetailTyp;
            // The text already parsed in the integer check above, so this parse succeeds.
            int newTypeApplication = int.Parse(((TextBox)_controlWithError).Text.Trim());

            tmpIdInterniAplikaceExisting = 0;
            tmpIdInterniAplikaceExisting = Fenix2JadAplikaceData.ExistujeAplikaceInterniPodleTypu(newTypeApplication, true);

            // Same self-match rule as for the name: a type found only on the edited record is not
            // a conflict.
            if (detail && idDetailAplikace > 0) // Pokud aktualizuju záznam, ale nezaměňuju Typ, tak není nezbytně nutné kontrolu provádět.
                tmpIdInterniAplikaceExisting = tmpIdInterniAplikaceExisting == idDetailAplikace ? 0 : tmpIdInterniAplikaceExisting;

            _controlWithError = detail ? txtDetailTyp : txtAddTyp;

            if (tmpIdInterniAplikaceExisting != 0)
            {
                _controlWithError.BorderBrush = System.Windows.Media.Brushes.Red;
                MessageBox.Show("Platná interní aplikace Fenix .NET s touto hodnotou položky Typ už existuje !",
                                    "Chybně vyplněné hodnoty",
                                    MessageBoxButton.OK,
                                    MessageBoxImage.Error);
                _controlWithError.Focus();

                return false;
            }

            // Tato větev se provede pouze u zobrazení Detail, protože Typ se nedá měnit, pokud už je aplikace zařazena do Fenixe .NET
            if (detail && detailAplikaceTyp != newTypeApplication && _aplikaceDetail.JeZarazenaDoFenixu)
            {
                // Reached only when an application in Fenix .NET had its type changed; after the
                // message the box is set back to the stored type so the next save attempt keeps
                // it.
                MessageBox.Show("Interní aplikace je zařazena do Fenix .NET, hodnotu položky Typ nelze změnit!",
              "Chybně vyplněné hodnoty",
              MessageBoxButton.OK,
              MessageBoxImage.Error);

                ((TextBox)_controlWithError).Text = detailAplikaceTyp.ToString();
                return false;
            }


            DatePicker _dpOd, _dpDo;
            // Date pickers are picked from the same form as the other checks.
            _dpOd = detail ? dpDetailOd : dpAddOd;
            _dpDo = detail ? dpDetailDo : dpAddDo;

            _dpOd.BorderBrush = _defaultBorderBrush;
            _dpDo.BorderBrush = _defaultBorderBrush;

            // Test na platnostOd nemůže být vetší než dnešní datum
            if (_dpOd.SelectedDate > DateTime.Now)
            {
                // SelectedDate carries midnight while DateTime.Now carries the clock time, so
                // today passes and only a later day fails; an empty Od picker makes the lifted
                // comparison false and passes.
                MessageBox.Show("Zadané datum je větší než dnešní datum!",
                                      "Chybně vyplněné hodnoty",
                                      MessageBoxButton.OK,
                                      MessageBoxImage.Error);
                _dpOd.BorderBrush = System.Windows.Media.Brushes.Red;
                _dpOd.Focus();
                return false;
            }

            // Test na platnostDo nemůže být menší nebo rovna platnostOd
            if (_dpDo.SelectedDate <= _dpOd.SelectedDate)
            {
                // Equal dates fail, e.g. Od and Do both set to the same day; if either picker is
                // empty the lifted comparison is false and the check passes.
                MessageBox.Show("Zadané datum je menší než datum 'Platnost od'!",
                                      "Chybně vyplněné hodnoty",
                                      MessageBoxButton.OK,
                                      MessageBoxImage.Error);
                _dpDo.BorderBrush = System.Windows.Media.Brushes.Red;
                _dpDo.Focus();
                return false;
            }

            return true;
        }

        /// <summary>
        /// Does nothing until a row has been opened. The stored type and id are passed to
        /// validation before the form values are written into the object, so the comparison uses
        /// the values from the database.
        /// </summary>
        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            if (_aplikaceDetail != null)
            {

                if (!OveritHodnotyFormularePredUlozenim(true, _aplikaceDetail.Typ, _aplikaceDetail.IdAplikace))
                {
                    return;
                }

                _aplikaceDetail.Nazev = txtDetailNazev.Text.Trim();
                _aplikaceDetail.Typ = Convert.ToInt32(txtDetailTyp.Text.Trim());
                _aplikaceDetail.PlatnostOd = dpDetailOd.SelectedDate;
                _aplikaceDetail.PlatnostDo = dpDetailDo.SelectedDate;

                // akceOk is read afterwards to decide whether to confirm success.
                _aplikaceDetail.Ulozit();

                if (_aplikaceDetail.akceOk)
                {
                    MessageBox.Show("Interní aplikace byla uložena.",
                        "Uložení interní aplikace",
                        MessageBoxButton.OK,
                        MessageBoxImage.Information);
                }

                // The view returns to the overview whether or not the save succeeded.
                _typZobrazeni = enTypZobrazeni.Prehled;
                zmenZobrazeni();
                e.Handled = true;
            }
        }

        private void btnDetailZpet_Click(object sender, RoutedEventArgs e)
        {
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }

        /// <summary>
        /// Marking the event handled stops the double-click from routing further.
        /// </summary>
        private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            AplikaceEditace();
            e.Handled = true;
        }

        /// <summary>
        /// Order matters: the detail tab is shown, then naplnDetail sets _aplikaceDetail, which the
        /// permissions control below needs for its type. The permissions control receives a new
        /// Fenix2Aplikace carrying only that type.
        /// </summary>
        private void AplikaceEditace()
        {
            if (dgAplikaceInterni.SelectedItem != null)
            {
                var aplikaceData = (Fenix2JadAplikace)dgAplikaceInterni.SelectedItem;

                _typZobrazeni = enTypZobrazeni.Detail;
                zmenZobrazeni();
                naplnDetail(aplikaceData);
                // Removes the control from a previous opening so only one stays in the panel.
                dockOpravneni.Children.Clear();
                var apl = new Syvafen.IDM.Data.Fenix2Aplikace();
                apl.Typ = _aplikaceDetail.Typ;
                dockOpravneni.Children.Add(new ucFenix2Opravneni(apl, null, null, true,true));
            }
        }

        /// <summary>
        /// pristupne is the record's validity; the local readOnly actually means editable. Valid
        /// and not in Fenix .NET: all inputs editable. In Fenix .NET: name, type, dates and buttons
        /// locked with a lock icon. Invalidated: everything locked and a red notice.
        /// </summary>
        private void NastavitPristupnostPrvkuDetailu(bool pristupne)
        {
            txtDetailNazev.BorderBrush = _defaultBorderBrush;
            txtDetailTyp.BorderBrush = _defaultBorderBrush;

            bool readOnly = pristupne;

            imageNazev.Source = imageTyp.Source = null;
            imageNazev.ToolTip = imageTyp.ToolTip = "";

            if (_aplikaceDetail.JeZarazenaDoFenixu)
            {
                readOnly = false;
                // Relative pack URI resolved against the assembly's embedded resources.
                imageNazev.Source = imageTyp.Source = new BitmapImage(new Uri("/Syvafen.IDM.Client;component/Images/Icons/icon_lock.png", UriKind.Relative)); ;
                imageNazev.ToolTip = imageTyp.ToolTip = "nelze měnit hodnoty aplikace zařazené do Fenix .NET";
            }

            txtDetailNazev.IsReadOnly = !readOnly;
            txtDetailTyp.IsReadOnly = !readOnly;
            txtDetailTyp.ToolTip = _aplikaceDetail.JeZarazenaDoFenixu ? "Typ aplikace nelze změnit, aplikace je zařazena do Fenix .NET" : null;

            dpDetailOd.IsEnabled = readOnly;
            dpDetailDo.IsEnabled = readOnly;
            btnDetailSave.IsEnabled = readOnly;
            btnZneplatnit.IsEnabled = readOnly;

            lblAplikacePlatnost.Foreground = System.Windows.Media.Brushes.Black;
            // Content and colour are set from inclusion in Fenix .NET first.
            lblAplikacePlatnost.Content = _aplikaceDetail.JeZarazenaDoFenixu ? $"Nelze měnit hodnoty aplikace, protože aplikace je zařazena do Fenix .NET." : "";
            lblAplikacePlatnost.Foreground = _aplikaceDetail.JeZarazenaDoFenixu ? System.Windows.Media.Brushes.Blue : System.Windows.Media.Brushes.Black;

            // The invalidation notice replaces the Fenix .NET notice, so an invalid application in
            // Fenix .NET shows red "zneplatněná".
            lblAplikacePlatnost.Content = pristupne == false ? "Aplikace je zneplatněná." : lblAplikacePlatnost.Content;
            lblAplikacePlatnost.Foreground = pristupne == false ? System.Windows.Media.Brushes.Red : lblAplikacePlatnost.Foreground;
        }

        /// <summary>
        /// A null argument leaves the form and _aplikaceDetail unchanged.
        /// </summary>
        private void naplnDetail(Fenix2JadAplikace aplikace)
        {
            if (aplikace != null)
            {
                _aplikaceDetail = aplikace;
                txtDetailNazev.Text = _aplikaceDetail.Nazev;
                txtDetailTyp.Text = _aplikaceDetail.Typ.ToString();
                dpDetailOd.SelectedDate = _aplikaceDetail.PlatnostOd;
                dpDetailDo.SelectedDate = _aplikaceDetail.PlatnostDo;

                NastavitPristupnostPrvkuDetailu(_aplikaceDetail.JeAktualnePlatny); // Nastaví prvky na RO - protože se zneplatněným záznamem už se nedá pracovat

                // Runs last because it reads the id from _aplikaceDetail set above.
                LoadAuditLog();
            }
        }

        /// <summary>
        /// The branches are separate ifs on one value, so at most one of them runs for a given
        /// view.
        /// </summary>
        private void zmenZobrazeni()
        {
            // Replaces this control entirely, so the tab handling below is skipped.
            if (_typZobrazeni == enTypZobrazeni.Prehled && _strukturaId != null)
            {
                var parent = this.Parent as DockPanel;
                parent.Children.Clear();
                parent.Children.Add(new ucFenix2Skupiny());
                return;
            }

            if (_typZobrazeni == enTypZobrazeni.Novy)
            {
                tabDetail.Visibility = System.Windows.Visibility.Collapsed;
                tabList.Visibility = System.Windows.Visibility.Collapsed;
                tabAuditLog.Visibility = System.Windows.Visibility.Collapsed;
                tabAdd.Visibility = System.Windows.Visibility.Visible;
                tabAdd.IsSelected = true;

                // Detail boxes are cleared too, so values from a previously opened record do not
                // carry over.
                txtDetailNazev.Text = "";
                txtDetailTyp.Text = "";

                // Focus is queued at Input priority so it runs after the add tab has become
                // visible; focusing a collapsed element directly would not take effect.
                this.Dispatcher.BeginInvoke(DispatcherPriority.Input, new ThreadStart(() => txtAddNazev.Focus()));

                VyprazdnitFormularObjektNovy();
            }

            if (_typZobrazeni == enTypZobrazeni.Detail)
            {
                tabAdd.Visibility = System.Windows.Visibility.Collapsed;
                tabList.Visibility = System.Windows.Visibility.Collapsed;
                tabDetail.Visibility = System.Windows.Visibility.Visible;
                tabAuditLog.Visibility = System.Windows.Visibility.Visible;
                tabDetail.IsSelected = true;
            }

            if (_typZobrazeni == enTypZobrazeni.Prehled)
            {
                tabAdd.Visibility = System.Windows.Visibility.Collapsed;
                tabDetail.Visibility = System.Windows.Visibility.Collapsed;
                tabAuditLog.Visibility = System.Windows.Visibility.Collapsed;
                tabList.Visibility = System.Windows.Visibility.Visible;
                // The grid is reloaded each time the overview is shown, so edits and invalidations
                // appear without pressing refresh.
                refreshAplikace(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
                tabList.IsSelected = true;
            }
        }

        private void LoadAuditLog()
        {
            // Loads the audit entries for class FEN2 and the opened application's id.
            dgAuditLog.ItemsSource = Seznamy.DejAuditLog(enTrida.FEN2, _aplikaceDetail.IdAplikace);
        }

        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {

        }

        private void btnAddZpet_Click(object sender, RoutedEventArgs e)
        {
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }

        /// <summary>
        /// Resets the add form: empty name, a suggested free type value from the data layer, Od set
        /// to the local current time and Do fifty years after the server date, e.g. a server date
        /// in year N gives Do in year N+50.
        /// </summary>
        private void VyprazdnitFormularObjektNovy()
        {
            txtAddNazev.BorderBrush = _defaultBorderBrush;
            txtAddTyp.BorderBrush = _defaultBorderBrush;

            txtAddNazev.Text = string.Empty;
            txtAddTyp.Text = Fenix2JadAplikaceData.ExistujeChybejiciHodnotaProTyp().ToString();
            DataConnector _dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.IDM);

            dpAddOd.SelectedDate = DateTime.Now;
            dpAddDo.SelectedDate = _dataConnector.getServerDate().AddYears(50);
        }

        /// <summary>
        /// Validates the add form with default arguments, so none of the detail-only rules apply.
        /// </summary>
        private void btnAddSave_Click(object sender, RoutedEventArgs e)
        {
            if (!OveritHodnotyFormularePredUlozenim())
            {
                return;
            }

            Fenix2JadAplikace _noveAplikace = new Fenix2JadAplikace()
            {
                Nazev = txtAddNazev.Text.Trim(),
                Typ = int.Parse(txtAddTyp.Text.Trim()),
                PlatnostOd = dpAddOd.SelectedDate,
                PlatnostDo = dpAddDo.SelectedDate
            };

            // akceOk is read afterwards to decide whether to return to the overview.
            _noveAplikace.UlozitNovyZaznam();

            if (_noveAplikace.akceOk)
            {
                _typZobrazeni = enTypZobrazeni.Prehled;
                zmenZobrazeni();
                e.Handled = true;
            }

            // Runs after both success and failure, so a failed save also clears what the user
            // typed and re-suggests the type.
            VyprazdnitFormularObjektNovy();
        }

        /// <summary>
        /// The context menu uses the same path as a row double-click.
        /// </summary>
        private void mnuUpravitAplikaci_Click(object sender, RoutedEventArgs e)
        {
            AplikaceEditace();
        }
    }
}

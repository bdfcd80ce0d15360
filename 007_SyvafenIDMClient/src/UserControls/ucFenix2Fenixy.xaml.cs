/*
 * Manages Fenix2Fenix records in one WPF control with four tabs: a grid of records (tabList), a
 * detail form for an existing record (tabDetail with tabAuditLog) and a form for a new record
 * (tabAdd). _typZobrazeni picks the visible tabs and zmenZobrazeni applies that choice. Saving the
 * detail form runs ZapisZmenyFenix, which validates through OveritHodnotyFormularePredUlozenim,
 * copies the fields into _fenixDetail and calls Ulozit when ZmenaUdaju is set. The new form runs
 * ZapisNovyFenix into _fenixNovy and UlozitNovyZaznam, and both save paths read akceOk on the
 * record to learn whether the data layer succeeded. Connection fields are checked by opening OLE
 * DB connections built from the text boxes, and a server test can also fill the database combo.
 * After a save or an invalidation, the navigation tree of the main window is reloaded or
 * reselected, and moving on to applications replaces the hosting DockPanel content with
 * ucFenix2Aplikace.
 */
using Syvafen.Fenix.SpolecneKlient;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Data;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Reflection;
using System.Threading;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Interaction logic for ucFenix2Fenixy.xaml
    /// </summary>
    public partial class ucFenix2Fenixy : UserControl
    {
        /// <summary>
        /// Border brush of an untouched text box. UserControl_Loaded reads it from txtAddNazev, and
        /// validation gives it back to the four checked boxes before each run, so a red border from
        /// an earlier failed attempt does not linger.
        /// </summary>
        private Brush _defaultBorderBrush;
        /// <summary>
        /// Mode passed to the second constructor. UserControl_Loaded copies it into _typZobrazeni,
        /// so it takes effect only once the control is loaded.
        /// </summary>
        private enTypZobrazeni _defaultZobrazeni;
        /// <summary>
        /// Record shown on the detail tab. naplnDetail sets it, and saving, invalidating, the audit
        /// log and the application list all read its IdFenix and fields.
        /// </summary>
        private Fenix2Fenix _fenixDetail = null;
        /// <summary>
        /// Record that the new form fills. zmenZobrazeni and VyprazdnitFormularNovyObjekt replace
        /// it with a fresh instance, so UseFenixConnect changes made by
        /// NastavitPristupnostPrvkuPripojeni apply to the instance that ZapisNovyFenix later saves.
        /// </summary>
        private Fenix2Fenix _fenixNovy = null;
        /// <summary>
        /// When not null, switching to Prehled replaces this control in its parent DockPanel with a
        /// fresh parameterless instance instead of showing the list tab.
        /// </summary>
        private int? _strukturaId = null;
        /// <summary>
        /// Current display mode. The field initializer makes it Prehled until UserControl_Loaded
        /// copies _defaultZobrazeni into it.
        /// </summary>
        private enTypZobrazeni _typZobrazeni = enTypZobrazeni.Prehled;
        private bool _vratitZpetNaDetail = false;
        /// <summary>
        /// Static, so the value outlives any single instance of this control. It is set only when
        /// NavigacniStromOznaceniFenixu finds a tree node with the given name, and btnDetailSave
        /// and btnDetailZpet pass it back to reselect the list node.
        /// </summary>
        private static string _nazevTreeNavigationVybranyFenix = string.Empty;
        /// <summary>
        /// Static like the field above. NavigacniStromOznaceniAplikace sets it only when it finds
        /// an application node matching both the Fenix name and the application name.
        /// </summary>
        private static string _nazevTreeNavigationVybranaAplikace = string.Empty;

        /// <summary>
        /// Parameterless constructor used when the control opens on the list. _defaultZobrazeni
        /// keeps the enum default, which Loaded then copies into _typZobrazeni.
        /// </summary>
        public ucFenix2Fenixy()
        {
            this.InitializeComponent();
            _fenixNovy = new Fenix2Fenix();
        }

        /// <summary>
        /// Opens the control on a given record. zmenZobrazeni runs here while _typZobrazeni still
        /// holds its initial Prehled, and UserControl_Loaded later switches to the requested mode.
        /// For example, passing Detail first shows the list tab and then the detail tab once the
        /// control loads.
        /// </summary>
        public ucFenix2Fenixy(enTypZobrazeni zobrazeni, Fenix2Fenix fenixDetail,
            bool zpetNaDetail)
        {
            this.InitializeComponent();
            _defaultZobrazeni = zobrazeni;
            _fenixDetail = fenixDetail;
            // Runs after InitializeComponent because naplnDetail writes to the named controls. It
            // also contacts the SQL server to fill the database combo.
            naplnDetail(_fenixDetail);
            _vratitZpetNaDetail = zpetNaDetail;
            zmenZobrazeni();
        }

        private void btnObnovit_Click(object sender, RoutedEventArgs e)
        {
            // Convert.ToBoolean turns a null IsChecked into false. The checkbox state is passed as
            // the flag that decides whether invalid records are listed.
            RefreshFenixy(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
            // Switching to Novy also clears the new form and creates a fresh _fenixNovy inside
            // zmenZobrazeni.
            _typZobrazeni = enTypZobrazeni.Novy;
            zmenZobrazeni();
        }
        private void btnRefreshAuditLog_Click(object sender, RoutedEventArgs e)
        {
            // Reloads the audit entries for _fenixDetail, so a record must be loaded on the detail
            // tab.
            LoadAuditLog();
        }

        private void dgFenixy_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
        }

        private void checkPlatneZaznamy_Checked(object sender, RoutedEventArgs e)
        {
            RefreshFenixy(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
        }

        private void mnuAplikaciOpravit_Click(object sender, RoutedEventArgs e)
        {
            // EditaceAplikace saves the detail form first and returns early if that fails. Handled
            // stops the click from bubbling to parent handlers.
            EditaceAplikace();
            e.Handled = true;
        }

        /// <summary>
        /// Checks either the detail form (detail true) or the new form, returning false at the
        /// first failed check. The order is: name required, Kód AIS required when its checkbox is
        /// set, timeout required and a whole number, Kód AIS a whole number, name not used by
        /// another record, and finally a database connection test when the record uses its own
        /// connection. idDetailFenix is the id of the record being edited, so its own current name
        /// is not treated as a duplicate.
        /// </summary>
        private bool OveritHodnotyFormularePredUlozenim(bool detail = false, int idDetailFenix = 0)
        {
            var chyba = string.Empty;
            var pozice = new Control();
            txtDetailNazev.BorderBrush = _defaultBorderBrush;
            txtDetailKodAis.BorderBrush = _defaultBorderBrush;
            txtAddNazev.BorderBrush = _defaultBorderBrush;
            txtAddKodAis.BorderBrush = _defaultBorderBrush;
            if (detail)
            {
                if (!CommonUC.OvereniTextBoxHodnotaRetezec(this.txtDetailNazev, "Název", true))
                    return false;
                // IsChecked.Value requires the checkbox to be checked or unchecked; an
                // indeterminate (null) state would throw here.
                if (checkDetailPripojeniZR.IsChecked.Value)
                {
                    if (!CommonUC.OvereniTextBoxHodnotaRetezec(txtDetailKodAis, "Kód AIS", true))
                    {
                        return false;
                    }
                }
                if (!CommonUC.OvereniTextBoxHodnotaRetezec(txtDetailTimeout, "Timeout", true))
                {
                    return false;
                }
                if (!CommonUC.OvereniTextBoxHodnotaCeleCislo(txtDetailTimeout, "Timeout", true, true))
                {
                    return false;
                }
            }
            else
            {
                if (!CommonUC.OvereniTextBoxHodnotaRetezec(this.txtAddNazev, "Název", true))
                    return false;
                if (checkAddPripojeniZR.IsChecked.Value)
                {
                    if (!CommonUC.OvereniTextBoxHodnotaRetezec(txtAddKodAis, "Kód AIS", true))
                    {
                        return false;
                    }
                }
                if (!CommonUC.OvereniTextBoxHodnotaRetezec(txtAddTimeout, "Timeout", true))
                {
                    return false;
                }
                if (!CommonUC.OvereniTextBoxHodnotaCeleCislo(txtAddTimeout, "Timeout", true, true))
                {
                    return false;
                }
            }
            // The numeric check runs only when the ZR checkbox is set and the field has text,
            // after the required-value check above has passed for the same form.
            if (!detail)
            {
                if (checkAddPripojeniZR.IsChecked.Value && !string.IsNullOrEmpty(txtAddKodAis.Text.Trim()))
                {
                    if (!CommonUC.OvereniTextBoxHodnotaCeleCislo(txtAddKodAis, "Kód AIS", true, true))
                    {
                        return false;
                    }
                }
            }
            if (detail)
            {
                if (checkDetailPripojeniZR.IsChecked.Value && !string.IsNullOrEmpty(txtDetailKodAis.Text.Trim()))
                {
                    if (!CommonUC.OvereniTextBoxHodnotaCeleCislo(txtDetailKodAis, "Kód AIS", true, true))
                    {
                        return false;
                    }
                }
            }
            string sNazev = (detail ? txtDetailNazev.Text.Trim() : txtAddNazev.Text.Trim());
            var jeFenixNazev = 0;
            // The lookup result is treated as the id of a record that already has this trimmed
            // name, with 0 meaning no match.
            jeFenixNazev = Fenix2FenixyData.ExistujeFenixPodleNazvu(sNazev, true);
            // Lets an edited record keep its own name. For example, when editing record 7 named A,
            // the lookup returns 7, which becomes 0 and passes; if record 9 already holds the new
            // name, 9 stays and validation fails. On the new form idDetailFenix is 0, so any match
            // fails.
            if (detail && idDetailFenix > 0)
            {
                jeFenixNazev = (jeFenixNazev == idDetailFenix ? 0 : jeFenixNazev);
            }
            // Whichever name box was checked gets the red border and the focus when the name is a
            // duplicate.
            pozice = (detail ? this.txtDetailNazev : this.txtAddNazev);
            if (jeFenixNazev != 0)
            {
                pozice.BorderBrush = Brushes.Red;
                chyba = "Objekt Fenix s tímto názvem už existuje !";
                MessageBox.Show(chyba, "Chybně vyplněné hodnoty", MessageBoxButton.OK, MessageBoxImage.Error);
                pozice.Focus();
                return false;
            }
            // The test follows UseFenixConnect on the record, which the ParametryDb checkbox
            // handlers keep in step, not the checkbox itself. ukazOkInfo is false, so a successful
            // test stays silent and its result becomes the result of validation.
            if (detail)
            {
                if (this._fenixDetail.UseFenixConnect)
                {
                    return TestovatDatabazovePripojeni(txtDetailSQLserver, txtDetailSQLlogin, txtDetailHeslo,
                        comboDetailDatabaze, false);
                }
            }
            else
            {
                if (_fenixNovy.UseFenixConnect)
                {
                    return TestovatDatabazovePripojeni(txtAddSQLserver, txtAddSQLlogin, txtAddHeslo,
                        comboAddDatabaze, false);
                }
            }
            return true;
        }

        private void refreshAplikaceProFenix(bool zobrazitNeplatneZaznamy)
        {
            // Reloads the applications of _fenixDetail; the flag decides whether invalid
            // applications are included.
            dgDetailSeznamAplikaci.ItemsSource = Fenix2AplikaceData.SeznamAplikaciProJedenFenix(_fenixDetail.IdFenix, zobrazitNeplatneZaznamy);
        }

        private void RefreshFenixy(bool zobrazitNeplatneZaznamy)
        {
            dgFenixy.ItemsSource = Fenix2FenixyData.SeznamFenixu(zobrazitNeplatneZaznamy);
        }

        /// <summary>
        /// Opens a test connection to the selected database with the sqloledb provider and returns
        /// whether Open succeeded. Missing server, login, password or database shows an error and
        /// returns false without connecting. ukazOkInfo controls only the success message; failures
        /// are shown every time.
        /// </summary>
        private bool TestovatDatabazovePripojeni(TextBox txtSQLserver, TextBox txtSQLlogin,
            PasswordBox txtHeslo, ComboBox komboDatabaze, bool ukazOkInfo = true)
        {
            var pripojeno = false;
            // Combo items are strings added by TestovatPripojeniDbServeru or naplnDetail, so the
            // cast yields null when nothing is selected.
            string sDatabaze = (string)komboDatabaze.SelectedItem;
            if (string.IsNullOrEmpty(txtSQLserver.Text) || string.IsNullOrEmpty(txtSQLlogin.Text) || string.IsNullOrEmpty(txtHeslo.Password) || string.IsNullOrEmpty(sDatabaze) || string.IsNullOrEmpty((string)komboDatabaze.SelectedItem))
            {
                MessageBox.Show($"Nejsou zadány všechny hodnoty položek pro připojení k databázi. ", $"Test připojení k databázi", MessageBoxButton.OK, MessageBoxImage.Error);
                return pripojeno;
            }
            // Server, login and password are trimmed, while the database name is used as selected.
            // The connect timeout is fixed at 15 seconds here and does not come from the timeout
            // field.
            var tecSqlConnString = "Provider=sqloledb; Connect Timeout=15; Data Source=" + txtSQLserver.Text.Trim() + "; Initial Catalog=" + sDatabaze + "; User ID=" + txtSQLlogin.Text.Trim() + "; Password=" + txtHeslo.Password.Trim() + "";
            IDbConnection connection = new System.Data.OleDb.OleDbConnection(tecSqlConnString);
            // The wait cursor covers the blocking Open call, and the finally block restores the
            // arrow and closes the connection whether or not Open succeeded.
            Cursor = Cursors.Wait;
            var chyba = "";
            try
            {
                connection.Open();
                pripojeno = true;
                if (ukazOkInfo)
                    MessageBox.Show($"Připojení k databázi bylo úspěšné. {chyba}", $"Test připojení k databázi", MessageBoxButton.OK, MessageBoxImage.Information);
            }
            catch (Exception ex)
            {
                chyba = ex.Message;
                if (string.IsNullOrEmpty(chyba))
                    chyba = $" [{chyba}]";
                MessageBox.Show($"Pokus o připojení k databázi byl neúspěšný. {chyba}", $"Test připojení k databázi", MessageBoxButton.OK, MessageBoxImage.Error); ;
            }
            finally
            {
                Cursor = Cursors.Arrow;
                connection.Close();
            }
            return pripojeno;
        }

        /// <summary>
        /// Connects to the server without a catalog and returns whether it worked. ukazHlaskuOk
        /// controls the success message and ukazHlaskuChyba only the missing-field message;
        /// connection errors are always shown. With plnitKombo, the names of user databases (all
        /// except master, msdb, tempdb and model) are appended to the combo in upper case and the
        /// one matching the database of the moduly store is preselected.
        /// </summary>
        private bool TestovatPripojeniDbServeru(TextBox txtSQLserver, TextBox txtSQLlogin,
            PasswordBox txtHeslo, ComboBox komboDatabaze, bool ukazHlaskuOk = true,
            bool ukazHlaskuChyba = true, bool plnitKombo = true)
        {
            var pripojeno = false;
            if (string.IsNullOrEmpty(txtSQLserver.Text) || string.IsNullOrEmpty(txtSQLlogin.Text) || string.IsNullOrEmpty(txtHeslo.Password))
            {
                if (ukazHlaskuChyba)
                    MessageBox.Show($"Nejsou zadány všechny hodnoty položek pro připojení k databázovému serveru. ", $"Test připojení k db serveru", MessageBoxButton.OK, MessageBoxImage.Error);
                return pripojeno;
            }
            var tecSqlConnString = "Provider=sqloledb; Connect Timeout=15; Data Source=" + txtSQLserver.Text.Trim() + "; User ID=" + txtSQLlogin.Text.Trim() + "; Password=" + txtHeslo.Password.Trim() + "";
            IDbConnection connection = new System.Data.OleDb.OleDbConnection(tecSqlConnString);
            Cursor = Cursors.Wait;
            var chyba = "";
            try
            {
                connection.Open();
                if (ukazHlaskuOk)
                    MessageBox.Show($"Připojení k databázovému serveru bylo úspěšné. {chyba}", $"Test připojení k db serveru", MessageBoxButton.OK, MessageBoxImage.Information);
                pripojeno = true;
                if (plnitKombo)
                {
                    // Reset so that an exception while listing the databases makes the method
                    // return false even though Open succeeded.
                    pripojeno = false;
                    System.Data.OleDb.OleDbCommand command = new System.Data.OleDb.OleDbCommand
                    {
                        Connection = (System.Data.OleDb.OleDbConnection)connection,
                        CommandType = CommandType.Text,
                        CommandText = "SELECT name FROM master.sys.databases where LOWER(name) NOT in ('master', 'msdb', 'tempdb', 'model')",
                    };
                    System.Data.OleDb.OleDbDataReader reader = command.ExecuteReader();
                    var outputs = new List<string>();
                    if (reader.HasRows)
                    {
                        while (reader.Read())
                        {
                            // Items are appended and the combo is not cleared here, so callers
                            // clear it first or call this only when it is empty. The upper case
                            // matches the ToUpper lookup in naplnDetail.
                            komboDatabaze.Items.Add(reader[0].ToString().ToUpper());
                        }
                    }
                    // The command comes from the connector of the moduly store, and its
                    // connection's database name picks the default entry.
                    var cmd = Core.Data.DataConnector.GetInstance(Core.Data.SQLConfig.enUloziste.moduly).GetNewCommand();
                    foreach (string item in komboDatabaze.Items)
                    {
                        // The comparison lowers both sides, so for example an item MODULY matches
                        // a store database named Moduly.
                        if ((item).ToLower() == cmd.Connection.Database.ToLower())
                        {
                            komboDatabaze.SelectedItem = cmd.Connection.Database;
                            break;
                        }
                    }
                    pripojeno = true;
                }
            }
            catch (Exception ex)
            {
                chyba = ex.Message;
                if (string.IsNullOrEmpty(chyba))
                    chyba = $" [{chyba}]";
                MessageBox.Show($"Pokus o připojení k db serveru byl neúspěšný. {chyba}", $"Test připojení k db serveru", MessageBoxButton.OK, MessageBoxImage.Error); ;
            }
            finally
            {
                Cursor = Cursors.Arrow;
                connection.Close();
            }
            return pripojeno;
        }

        /// <summary>
        /// Opens the given connection string and reports success. An empty or null string returns
        /// false at once with an empty error text; on failure the exception message is returned
        /// through chyba and nothing is shown to the user.
        /// </summary>
        private bool TestPripojeni(string connectionString, out string chyba)
        {
            var pripojeno = false;
            chyba = "";
            if (string.IsNullOrEmpty(connectionString))
                return false;
            IDbConnection connection = new System.Data.OleDb.OleDbConnection(connectionString);
            Cursor = Cursors.Wait;
            try
            {
                using (connection)
                {
                    connection.Open();
                    pripojeno = true;
                }
            }
            catch (Exception ex)
            {
                chyba = ex.Message;
            }
            finally
            {
                Cursor = Cursors.Arrow;
                connection.Close();
            }
            return pripojeno;
        }

        private void UserControl_Loaded(object sender, RoutedEventArgs e)
        {
            // Read before any validation can run, because the validation resets border brushes to
            // this value.
            _defaultBorderBrush = txtAddNazev.BorderBrush;
            _typZobrazeni = _defaultZobrazeni;
            zmenZobrazeni();
            RefreshFenixy(false);
            // Items are PropertyInfo objects for the Colors properties; the color handlers cast
            // them back and call GetValue(null, null) to get the Color.
            comboColors.ItemsSource = typeof(Colors).GetProperties();
        }

        private void UserControl_Unloaded(object sender, RoutedEventArgs e)
        {
        }

        /// <summary>
        /// Opens the record selected in dgFenixy on the detail tab and does nothing when no row is
        /// selected.
        /// </summary>
        private void EditaceFenix()
        {
            if (dgFenixy.SelectedItem != null)
            {
                Fenix2Fenix editovanyFenix = (Fenix2Fenix)dgFenixy.SelectedItem;
                _typZobrazeni = enTypZobrazeni.Detail;
                zmenZobrazeni();
                // Called again after naplnDetail because naplnDetail re-enables the database
                // combo, timeout and application name from UseFenixConnect regardless of validity;
                // the second call leaves an invalidated record fully locked.
                NastavitPristupnostPrvkuDetailuPodlePlatnostiObjektu(editovanyFenix.JeAktualnePlatny, editovanyFenix);
                naplnDetail(editovanyFenix);
                NastavitPristupnostPrvkuDetailuPodlePlatnostiObjektu(editovanyFenix.JeAktualnePlatny, editovanyFenix);
            }
        }

        /// <summary>
        /// Saves the detail form, then replaces the content of the main window's contentMain panel
        /// with the selected application in Detail mode. A failed validation or save leaves the
        /// current view in place, and with no application selected only the save happens.
        /// </summary>
        private void EditaceAplikace()
        {
            if (!ZapisZmenyFenix(true))
            {
                return;
            }
            Fenix2Aplikace editovanaAplikace = (Fenix2Aplikace)dgDetailSeznamAplikaci.SelectedItem;
            if (editovanaAplikace != null)
            {
                // Casts the first open window to frmMain, so the main window must be first in
                // Application.Current.Windows.
                DockPanel dp = ((frmMain)Application.Current.Windows[0]).contentMain;
                dp.Children.Clear();
                dp.Children.Add(new ucFenix2Aplikace(enTypZobrazeni.Detail, editovanaAplikace, _fenixDetail, true));
            }
        }

        /// <summary>
        /// Locks or unlocks every editable control of the detail tab according to whether the
        /// record is valid. When unlocked, the database combo, timeout and application name also
        /// follow UseFenixConnect of selectedItem, and the label shows a notice only for a locked
        /// record.
        /// </summary>
        private void NastavitPristupnostPrvkuDetailuPodlePlatnostiObjektu(bool pristupne, Syvafen.IDM.Data.Fenix2Fenix selectedItem)
        {
            txtDetailNazev.IsEnabled = pristupne;
            checkDetailDefaultniFenix.IsEnabled = pristupne;
            checkDetailParametryDb.IsEnabled = pristupne;
            checkDetailPripojeniZR.IsEnabled = pristupne;
            txtDetailKodAis.IsEnabled = pristupne;
            txtDetailSQLserver.IsEnabled = pristupne;
            txtDetailSQLlogin.IsEnabled = pristupne;
            txtDetailHeslo.IsEnabled = pristupne;
            comboDetailDatabaze.IsEnabled = pristupne;
            txtDetailTimeout.IsEnabled = pristupne;
            txtDetailAplikace.IsEnabled = pristupne;
            if (pristupne)
            {
                txtDetailAplikace.IsEnabled = comboDetailDatabaze.IsEnabled = txtDetailTimeout.IsEnabled = selectedItem.UseFenixConnect;
            }
            txtDetailPopis.IsEnabled = pristupne;
            comboColors.IsEnabled = pristupne;
            btnDetailSave.IsEnabled = pristupne;
            btnDetailTestPripojeni.IsEnabled = pristupne;
            btnDetailZneplatnit.IsEnabled = pristupne;
            tcDetailAplikaceFenixu.IsEnabled = pristupne;
            lblFenixPlatnost.Content = (pristupne ? "" : "Objekt Fenix je zneplatněný.");
        }

        /// <summary>
        /// Expands the node whose Name equals NodeName and scrolls it into view, collapsing every
        /// other node on the way. The search descends only through non-matching nodes, and each
        /// child must be a TreeViewItem, because a child of another type becomes null in the
        /// recursive call.
        /// </summary>
        private void JumpToNode(TreeViewItem tvi, string NodeName)
        {
            if (tvi.Name == NodeName)
            {
                tvi.IsExpanded = true;

                tvi.BringIntoView();
            }
            else
            {
                tvi.IsExpanded = false;
                if (tvi.HasItems)
                {
                    for (int i = 0; i < tvi.Items.Count; i++)
                    {
                        TreeViewItem tv = tvi.Items[i] as TreeViewItem;
                        JumpToNode(tv, NodeName);
                    }
                }
            }
        }

        /// <summary>
        /// Walks the tree level by level while some header at the current level is a prefix of
        /// node, moving into that item's children. The loop ends after a level where no header is a
        /// prefix. For example, with node "A/B", a header "A" leads into its children, a child
        /// "A/B" leads into its own children, and the loop stops at the first level with no prefix
        /// match.
        /// </summary>
        private void jumpToFolder(TreeView tv, string node)
        {
            bool found = false;
            var items = tv.Items;

            while (!found)
            {
                var flag = false;
                foreach (TreeNavigationItem tvi in items)
                {
                    if (node.StartsWith(tvi.MenuItemHeader))
                    {
                        // Requires each matching item to have at least two children, because index
                        // 1 is read.
                        TreeViewItem item = (TreeViewItem)tv.ItemContainerGenerator.ContainerFromItem(tvi.Items[1]);
                        tvi.IsExpanded = false;
                        items = tvi.Items;
                        if (node == tvi.MenuItemHeader)
                            found = true;
                        flag = true;
                        break;
                    }
                }
                found = !flag && !found;
            }
        }

        /// <summary>
        /// Rebuilds the navigation menu of the main window, then expands the RootFenix2Fenixy root
        /// and selects its Fenix2Fenixy child, so the record list node ends up highlighted.
        /// </summary>
        private void NavigacniStromZnovuNacist(string nazevFenix)
        {
            ((frmMain)Application.Current.Windows[0]).nactiNavigacniMenu();
            Cursor = Cursors.Wait;
            var nav = ((frmMain)Application.Current.Windows[0]);
            var navstrom = nav.tvNavigation;
            Cursor = Cursors.Arrow;
            foreach (TreeNavigationItem tni in navstrom.Items)
            {
                if (tni.TypPolozky == enTypPolozkyMenu.RootFenix2Fenixy)
                {
                    foreach (TreeNavigationItem item in tni.Items)
                    {
                        tni.IsExpanded = true;
                        if (item.TypPolozky == enTypPolozkyMenu.Fenix2Fenixy)
                        {
                            item.IsSelected = true;
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Finds the Fenix2FenixUzel node whose header equals nazevFenix under the Fenix2Fenixy
        /// list node and stores the name in the static field. With vybrat false it deselects that
        /// node and selects the list node instead. An empty name selects the root and returns, and
        /// the loop does not stop at the first match, so nodes with equal headers are all
        /// processed.
        /// </summary>
        private void NavigacniStromOznaceniFenixu(string nazevFenix, bool vybrat = true)
        {
            var nav = ((frmMain)Application.Current.Windows[0]);
            var navstrom = nav.tvNavigation;

            foreach (TreeNavigationItem tni in navstrom.Items)
            {
                if (tni.TypPolozky == enTypPolozkyMenu.RootFenix2Fenixy)
                {
                    if (string.IsNullOrEmpty(nazevFenix))
                    {
                        tni.IsSelected = true;
                        return;
                    }
                    foreach (TreeNavigationItem item in tni.Items)
                    {
                        if (item.TypPolozky == enTypPolozkyMenu.Fenix2Fenixy)
                        {
                            item.IsExpanded = true;
                            foreach (TreeNavigationItem item1 in item.Items)
                            {
                                if (item1.TypPolozky == enTypPolozkyMenu.Fenix2FenixUzel && item1.MenuItemHeader == nazevFenix)
                                {
                                    _nazevTreeNavigationVybranyFenix = nazevFenix;
                                    item1.IsSelected = vybrat;
                                    if (!vybrat)
                                        item.IsSelected = true;
                                    item.BringIntoView();
                                }
                            }
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Finds the application node by Fenix header and application header, records the
        /// application name, selects it or with vybrat false selects its Fenix node instead, and
        /// returns at the first match. An empty application name selects the root.
        /// </summary>
        private void NavigacniStromOznaceniAplikace(string nazevFenix,
            string nazevAplikace, bool vybrat = true)
        {
            var nav = ((frmMain)Application.Current.Windows[0]);
            var navstrom = nav.tvNavigation;
            foreach (TreeNavigationItem tni in navstrom.Items)
            {
                if (tni.TypPolozky == enTypPolozkyMenu.RootFenix2Fenixy)
                {
                    if (string.IsNullOrEmpty(nazevAplikace))
                    {
                        tni.IsSelected = true;
                        return;
                    }
                    foreach (TreeNavigationItem item in tni.Items)
                    {
                        if (item.TypPolozky == enTypPolozkyMenu.Fenix2Fenixy)
                        {
                            item.IsExpanded = true;
                            foreach (TreeNavigationItem item1 in item.Items)
                            {
                                if (item1.TypPolozky == enTypPolozkyMenu.Fenix2FenixUzel && item1.MenuItemHeader == nazevFenix)
                                {
                                    foreach (TreeNavigationItem item2 in item1.Items)
                                    {
                                        if (item2.TypPolozky == enTypPolozkyMenu.Fenix2Aplikace &&
                                            item2.MenuItemHeader == nazevAplikace)
                                        {
                                            item1.IsExpanded = true;
                                            _nazevTreeNavigationVybranaAplikace = nazevAplikace;
                                            item2.IsSelected = vybrat;
                                            if (!vybrat)
                                                item1.IsSelected = true;
                                            item1.BringIntoView();
                                            return;
                                        }
                                    }
                                }
                            }
                        }
                    }
                }
            }
        }

        private void OnFenixyGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            string nazevFenixu = string.Empty;
            if (dgFenixy.SelectedItem != null)
            {
                nazevFenixu = ((Fenix2Fenix)dgFenixy.SelectedItem).Nazev;
                // The tree is marked before EditaceFenix switches modes, so the tree and the
                // detail tab show the same record.
                NavigacniStromOznaceniFenixu(nazevFenixu);
            }
            EditaceFenix();
            e.Handled = true;
        }

        private void btnDetailAplikaceObnovit_Click(object sender, RoutedEventArgs e)
        {
            // Always lists only valid applications, unlike refreshAplikaceProFenix, which takes
            // the flag as a parameter.
            dgDetailSeznamAplikaci.ItemsSource = Fenix2AplikaceData.SeznamAplikaciProJedenFenix(_fenixDetail.IdFenix, false);
        }

        /// <summary>
        /// Asks for confirmation and invalidates each selected application that is still valid;
        /// applications already invalid are skipped. The wording is singular or plural by selection
        /// count, and a call from a Button also returns the control to Prehled.
        /// </summary>
        private void AplikaceZneplatnit(object sender)
        {
            if (dgDetailSeznamAplikaci.SelectedItem != null)
            {
                var sel = "";
                if (dgDetailSeznamAplikaci.SelectedItems.Count > 1)
                    sel = "označené ";
                else
                    sel = "označenou ";
                var apl = "";
                if (dgDetailSeznamAplikaci.SelectedItems.Count > 1)
                    apl = "aplikace ";
                else
                    apl = "aplikaci ";

                // An exact type test, so only a MenuItem sender adds the selection word to the
                // question.
                string s = sender.GetType() == typeof(MenuItem) ? sel : "";
                MessageBoxResult vysledek = MessageBox.Show("Chcete skutečně vyřadit " + s + apl + " ?", "Vyřazení aplikace", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No);
                if (vysledek == MessageBoxResult.Yes)
                {
                    for (int selectedCount = 0; selectedCount < dgDetailSeznamAplikaci.SelectedItems.Count; selectedCount++)
                    {
                        Fenix2Aplikace aplikace = (Fenix2Aplikace)dgDetailSeznamAplikaci.SelectedItems[selectedCount];
                        if (aplikace.JeAktualnePlatny)
                            aplikace.Zneplatnit(aplikace.IdAplikace);
                    }
                    refreshAplikaceProFenix(false);
                    if (sender is Button)
                    {
                        _typZobrazeni = enTypZobrazeni.Prehled;
                        zmenZobrazeni();
                    }
                }
            }
        }

        private void btnDetailAplikaceOdebrat_Click(object sender, RoutedEventArgs e)
        {
            AplikaceZneplatnit(sender);
        }

        /// <summary>
        /// Saves the detail form, then when the record uses its own connection tests the server
        /// without messages on success and without filling the combo. Only after both succeed does
        /// it replace the parent DockPanel content with a new application form for _fenixDetail.
        /// </summary>
        private void btnDetailAplikacePridat_Click(object sender, RoutedEventArgs e)
        {
            if (!ZapisZmenyFenix(true))
            {
                return;
            }
            if (_fenixDetail.UseFenixConnect)
            {
                if (!TestovatPripojeniDbServeru(txtDetailSQLserver, txtDetailSQLlogin, txtDetailHeslo,
                    comboDetailDatabaze, false, true, false))
                {
                    return;
                }
            }
            // The cast requires this control to be hosted directly in a DockPanel.
            DockPanel parentPanel = (DockPanel)this.Parent;
            parentPanel.Children.Clear();
            parentPanel.Children.Add(new ucFenix2Aplikace(enTypZobrazeni.Novy, _fenixDetail, true));
            e.Handled = true;
        }

        /// <summary>
        /// Writes the detail form into _fenixDetail and saves it. With no detail record it returns
        /// true without doing anything. It returns false on failed validation or when akceOk is
        /// false after Ulozit. When ZmenaUdaju is false nothing is saved and the result is true,
        /// and a rename also reloads the navigation tree.
        /// </summary>
        private bool ZapisZmenyFenix(bool otevritAplikaci)
        {
            if (_fenixDetail != null)
            {
                if (!OveritHodnotyFormularePredUlozenim(true, _fenixDetail.IdFenix))
                {
                    return false;
                }

                // No selection falls back to White, and Transparent is stored as White. For
                // example, White packs to 0xFFFFFFFF, which the cast to int in the default
                // unchecked context stores as -1, and Red packs to 0xFFFF0000, stored as -65536.
                Color color = new Color();
                if (comboColors.SelectedItem == null)
                    color = Colors.White;
                else
                    color = (Color)((PropertyInfo)(comboColors.SelectedItem)).GetValue(null, null);
                var barvaLameHex = ColorToUInt(color);
                if (color == Colors.Transparent)
                    barvaLameHex = ColorToUInt(Colors.White);

                _fenixDetail.Nazev = txtDetailNazev.Text.Trim();
                _fenixDetail.Barva = (int)barvaLameHex;
                _fenixDetail.IsDefault = checkDetailDefaultniFenix.IsChecked.Value;
                _fenixDetail.UseFenixConnect = checkDetailParametryDb.IsChecked.Value;
                // -1 marks no Kód AIS: it is used when the ZR box is unchecked, the field is
                // empty, or the number is not positive. For example "0" gives -1 and "42" gives
                // 42.
                if (string.IsNullOrEmpty(txtDetailKodAis.Text) || !checkDetailPripojeniZR.IsChecked.Value)
                    _fenixDetail.KodAis = -1;
                else
                    _fenixDetail.KodAis = Convert.ToInt32(txtDetailKodAis.Text) > 0 ? Convert.ToInt32(txtDetailKodAis.Text) : -1;
                _fenixDetail.DataSource = txtDetailSQLserver.Text.Trim();
                _fenixDetail.UserId = txtDetailSQLlogin.Text.Trim();
                _fenixDetail.Password = txtDetailHeslo.Password.Trim();
                // A missing database selection becomes an empty string here, where the new form
                // stores null.
                _fenixDetail.InitialCatalog = (comboDetailDatabaze.SelectedItem != null ? (string)comboDetailDatabaze.SelectedItem : "");
                if (string.IsNullOrEmpty(_fenixDetail.InitialCatalog))
                    _fenixDetail.InitialCatalog = "";
                // An empty timeout falls back to 15 and a non-positive one becomes 0; for example
                // "30" stays 30 and "-5" becomes 0.
                if (string.IsNullOrEmpty(txtDetailTimeout.Text))
                    _fenixDetail.ConnectTimeout = 15;
                else
                    _fenixDetail.ConnectTimeout = Convert.ToInt32(txtDetailTimeout.Text) > 0 ? Convert.ToInt32(txtDetailTimeout.Text) : 0;
                _fenixDetail.ApplicationName = txtDetailAplikace.Text.Trim();
                // The language and integrated security are fixed in this string, while the new
                // form takes both from Fenix2UsrConnect.
                _fenixDetail.ConnectString = "Application Name=" + _fenixDetail.ApplicationName + "; Connect Timeout=" + _fenixDetail.ConnectTimeout.ToString() + "; Current Language=English; Data Source=" + _fenixDetail.DataSource + "; Initial Catalog=" + _fenixDetail.InitialCatalog + "; Integrated Security=False; User ID=" + _fenixDetail.UserId + "; Password=" + _fenixDetail.Password + "";

                _fenixDetail.Popis = txtDetailPopis.Text.Trim();
                // Ulozit runs only when the record reports changed data, and the confirmation
                // appears only after akceOk confirms the save.
                if (_fenixDetail.ZmenaUdaju)
                {
                    _fenixDetail.Ulozit();
                    if (!_fenixDetail.akceOk)
                    {
                        return false;
                    }
                    MessageBox.Show("Fenix byl uložen.", "Uložení Fenixu", MessageBoxButton.OK, MessageBoxImage.Information);
                    if (_fenixDetail.ZmenaNazevFenix)
                    {
                        NavigacniStromZnovuNacist("");
                    }
                }
            }
            return true;
        }

        /// <summary>
        /// On a successful save the control returns to the list and the tree moves from the record
        /// node to the list node.
        /// </summary>
        private void btnDetailSave_Click(object sender, RoutedEventArgs e)
        {
            if (ZapisZmenyFenix(false))
            {
                _typZobrazeni = enTypZobrazeni.Prehled;
                zmenZobrazeni();

                NavigacniStromOznaceniFenixu(_nazevTreeNavigationVybranyFenix, false);
            }

            e.Handled = true;
        }

        /// <summary>
        /// An empty combo means the server has not yet been listed, so the first click tests the
        /// server and fills the combo; later clicks test the selected database.
        /// </summary>
        private void btnDetailTestPripojeni_Click(object sender, RoutedEventArgs e)
        {
            if (comboDetailDatabaze.Items.Count == 0)
            {
                TestovatPripojeniDbServeru(txtDetailSQLserver, txtDetailSQLlogin, txtDetailHeslo,
                    comboDetailDatabaze, true, true);
            }
            else
            {
                TestovatDatabazovePripojeni(txtDetailSQLserver, txtDetailSQLlogin, txtDetailHeslo, comboDetailDatabaze, true);
            }
        }

        private void btnDetailZneplatnit_Click(object sender, RoutedEventArgs e)
        {
            FenixZneplatnit(sender);
        }

        /// <summary>
        /// Leaves without saving and moves the tree selection back from the stored record node to
        /// the list node.
        /// </summary>
        private void btnDetailZpet_Click(object sender, RoutedEventArgs e)
        {
            NavigacniStromOznaceniFenixu(_nazevTreeNavigationVybranyFenix, false);
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }

        private void checkDetailDefaultniFenix_Checked(object sender, RoutedEventArgs e)
        {
        }

        private void checkDetailDefaultniFenix_Unchecked(object sender, RoutedEventArgs e)
        {
        }

        /// <summary>
        /// Copies the checkbox into UseFenixConnect of the detail or new record. It keeps server,
        /// login and password enabled and enables the database combo, application name and timeout
        /// only while the box is checked.
        /// </summary>
        private void NastavitPristupnostPrvkuPripojeni(CheckBox chkBox, bool detail = true)
        {
            if (detail)
            {
                _fenixDetail.UseFenixConnect = chkBox.IsChecked.Value;
                txtDetailSQLserver.IsEnabled = txtDetailSQLlogin.IsEnabled = txtDetailHeslo.IsEnabled = true;
                comboDetailDatabaze.IsEnabled = txtDetailAplikace.IsEnabled = txtDetailTimeout.IsEnabled = chkBox.IsChecked.Value;
            }
            else
            {
                // _fenixNovy is checked because this can run before zmenZobrazeni has created a
                // new record.
                if (_fenixNovy != null)
                {
                    _fenixNovy.UseFenixConnect = chkBox.IsChecked.Value;
                }
                txtAddSQLserver.IsEnabled = txtAddSQLlogin.IsEnabled = txtAddHeslo.IsEnabled = true;
                comboAddDatabaze.IsEnabled = txtAddAplikace.IsEnabled = txtAddTimeout.IsEnabled = chkBox.IsChecked.Value;
            }
        }

        private void checkDetailParametryDb_CheckedChanged(object sender, RoutedEventArgs e)
        {
            CheckBox chkBox = (CheckBox)sender;
            NastavitPristupnostPrvkuPripojeni(chkBox);
        }

        private void checkDetailPripojeniZR_CheckedChanged(object sender, RoutedEventArgs e)
        {
            CheckBox chkBox = (CheckBox)sender;
            // Kód AIS can be edited only while the ZR box is checked, which matches the validation
            // that requires it only then.
            txtDetailKodAis.IsEnabled = chkBox.IsChecked.Value;
        }

        private void OnDetailGridAplikaceRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            string nazevAplikace = string.Empty;
            if (dgDetailSeznamAplikaci.SelectedItem != null)
            {
                nazevAplikace = ((Fenix2Aplikace)dgDetailSeznamAplikaci.SelectedItem).Nazev;
                // The tree search needs the current Fenix name as well, because application nodes
                // sit under their Fenix node.
                string nazevFenixu = _fenixDetail.Nazev;

                NavigacniStromOznaceniAplikace(nazevFenixu, nazevAplikace);
            }
            EditaceAplikace();
        }

        /// <summary>
        /// Returns the name of the first Colors property equal to clr, or an empty string if no
        /// named color matches. When two names share one value, whichever property reflection lists
        /// first is returned.
        /// </summary>
        public static string GetKnownColorName(System.Windows.Media.Color clr)
        {
            foreach (var pInfo in typeof(Colors).GetProperties(BindingFlags.Static | BindingFlags.Public))
            {
                if ((System.Windows.Media.Color)pInfo.GetValue(null, null) == clr)
                {
                    return pInfo.Name;
                }
            }
            return string.Empty;
        }
        /// <summary>
        /// Packs the channels as 0xAARRGGBB. For example A=255, R=0x12, G=0x34, B=0x56 gives
        /// 0xFF123456; UIntToColor reverses it.
        /// </summary>
        private uint ColorToUInt(System.Windows.Media.Color color)
        {
            return (uint)(color.A << 24 | color.R << 16 | color.G << 8 | color.B);
        }

        private void comboColors_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            // Shows the chosen color beside the detail combo; the item is a PropertyInfo from
            // Colors.
            Color color = (Color)((PropertyInfo)(comboColors.SelectedItem)).GetValue(null, null);
            lblDetailBarva.Background = new SolidColorBrush(color);
        }

        /// <summary>
        /// Has two paths. From a Button while the detail record is valid, it confirms, invalidates
        /// _fenixDetail, reports the akceOk result and on success returns to the list and reloads
        /// the tree. Otherwise it confirms and invalidates each still-valid record selected in
        /// dgFenixy, then refreshes the grid and the tree.
        /// </summary>
        private void FenixZneplatnit(object sender)
        {
            if (sender is Button && _fenixDetail != null && _fenixDetail.JeAktualnePlatny)
            {
                MessageBoxResult vysledek = MessageBox.Show($"Chcete skutečně zneplatnit tento Fenix?", $"Zneplatnění Fenixu", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No);
                if (vysledek == MessageBoxResult.Yes)
                {
                    _fenixDetail.Zneplatnit(_fenixDetail.IdFenix);
                    if (_fenixDetail.akceOk)
                    {
                        MessageBox.Show("Fenix byl zneplatněn.", "Zneplatnění fenixu", MessageBoxButton.OK, MessageBoxImage.Information);
                        _typZobrazeni = enTypZobrazeni.Prehled;
                        zmenZobrazeni();
                        NavigacniStromZnovuNacist(_nazevTreeNavigationVybranyFenix);
                    }
                    else
                    {
                        MessageBox.Show("Fenix nelze zneplatnit.", "Zneplatnění fenixu", MessageBoxButton.OK, MessageBoxImage.Information);
                    }
                }
                // Returning here keeps a Button click on the detail tab out of the grid-selection
                // path below, whatever the answer to the question.
                return;
            }
            if (dgFenixy.SelectedItem != null || _fenixDetail != null)
            {
                var sel = "";
                if (dgFenixy.SelectedItems.Count > 1)
                    sel = "označené ";
                else
                    sel = "označený ";
                var apl = "";
                if (dgFenixy.SelectedItems.Count > 1)
                    apl = "objekty Fenix ";
                else
                    apl = "objekt Fenix ";

                string s = sender.GetType() == typeof(MenuItem) ? sel : "";
                MessageBoxResult vysledek = MessageBox.Show("Chcete skutečně zneplatnit " + s + apl +" ?", "Zneplatnění Fenixu", MessageBoxButton.YesNo, MessageBoxImage.Question, MessageBoxResult.No);
                if (vysledek == MessageBoxResult.Yes)
                {
                    // Only rows selected in dgFenixy are invalidated, and records already invalid
                    // are skipped.
                    for (int selectedCount = 0; selectedCount < dgFenixy.SelectedItems.Count; selectedCount++)
                    {
                        Fenix2Fenix fenix = (Fenix2Fenix)dgFenixy.SelectedItems[selectedCount];
                        if (fenix.JeAktualnePlatny)
                            fenix.Zneplatnit(fenix.IdFenix);
                    }
                    RefreshFenixy(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
                    NavigacniStromZnovuNacist("");
                    if (sender is Button)
                    {
                        _typZobrazeni = enTypZobrazeni.Prehled;
                        zmenZobrazeni();
                    }
                }
            }
        }

        private void LoadAuditLog()
        {
            Cursor = Cursors.Wait;
            // Reads _fenixDetail.IdFenix, so a detail record must be loaded; the cursor reverts
            // only after the data call returns.
            dgAuditLog.ItemsSource = Seznamy.DejAuditLog(Core.Data.enTrida.Fenix2Fenix, _fenixDetail.IdFenix);
            Cursor = Cursors.Arrow;
        }

        private void mnuUpravit_Click(object sender, RoutedEventArgs e)
        {
            EditaceFenix();
        }

        /// <summary>
        /// Looks for a combo color matching the stored ARGB value and selects the first item that
        /// matches, either by equal color name or with every channel within rozdil. An exact name
        /// match paints the label with the stored color, and a tolerance match paints it with the
        /// combo color. Returns false when no item qualifies.
        /// </summary>
        private bool NajdiBarvuKomboBoxu(ComboBox kombo, int fenixBarva, int rozdil)
        {
            for (int index = 0; index < kombo.Items.Count; index++)
            {
                var item = kombo.Items[index];
                Color color = (Color)((PropertyInfo)(kombo.Items[index])).GetValue(null, null);
                string knownColorName = GetKnownColorName(color);
                // The stored int is reinterpreted as uint, so -1 becomes 0xFFFFFFFF, which is
                // White.
                SolidColorBrush scb = new SolidColorBrush(UIntToColor((uint)fenixBarva));
                // A stored color with no name yields an empty string, which never equals a Colors
                // property name, so such colors can match only through the tolerance test.
                if (GetKnownColorName(scb.Color) == knownColorName)
                {
                    kombo.SelectedItem = kombo.SelectedItem =
                        typeof(Colors).GetProperty(knownColorName);
                    lblDetailBarva.Background =
                        new SolidColorBrush(UIntToColor((uint)fenixBarva));
                    return true;
                }
                // The first item in combo order within tolerance wins, not the nearest one. For
                // example, with rozdil 25, a stored channel of 100 matches any item channel from
                // 75 to 125.
                if (Math.Abs(scb.Color.A - color.A) <= rozdil && Math.Abs(scb.Color.R - color.R) <= rozdil && Math.Abs(scb.Color.G - color.G) <= rozdil && Math.Abs(scb.Color.B - color.B) <= rozdil)
                {
                    kombo.SelectedItem = kombo.SelectedItem =
                        typeof(Colors).GetProperty(knownColorName);
                    lblDetailBarva.Background = new SolidColorBrush(color);
                    return true;
                }
            }
            return false;
        }

        /// <summary>
        /// Loads a record into the detail tab; a null record is ignored. Besides filling the
        /// fields, it clears the database combo and refills it from the server, selects the stored
        /// catalog and reloads the record's valid applications.
        /// </summary>
        private void naplnDetail(Syvafen.IDM.Data.Fenix2Fenix fenix)
        {
            if (fenix != null)
            {
                _fenixDetail = fenix;
                comboColors.ItemsSource = typeof(Colors).GetProperties();
                NastavBarvuKomboBoxu(comboColors, _fenixDetail.Barva);
                txtDetailNazev.Text = _fenixDetail.Nazev;
                checkDetailDefaultniFenix.IsChecked = _fenixDetail.IsDefault;
                checkDetailParametryDb.IsChecked = _fenixDetail.UseFenixConnect;
                // Kód AIS 0 leaves the ZR box checked but the field empty, because the text is
                // shown only for values above 0; -1 unchecks the box and disables the field.
                checkDetailPripojeniZR.IsChecked = _fenixDetail.KodAis >= 0;
                txtDetailKodAis.Text = Convert.ToInt32(_fenixDetail.KodAis) > 0 ? _fenixDetail.KodAis.ToString() : "";
                txtDetailKodAis.IsEnabled = _fenixDetail.KodAis >= 0;
                
                
                txtDetailSQLserver.Text = _fenixDetail.DataSource;
                txtDetailSQLlogin.Text = _fenixDetail.UserId;
                txtDetailHeslo.Password = _fenixDetail.Password;
                comboDetailDatabaze.Items.Clear();
                // Both message flags are false so loading stays quiet, but a failed connection
                // still shows its error from the catch block.
                TestovatPripojeniDbServeru(txtDetailSQLserver, txtDetailSQLlogin, txtDetailHeslo, comboDetailDatabaze, false, false);
                string nazevDatabaze = "";
                nazevDatabaze = _fenixDetail.InitialCatalog;
                if (!string.IsNullOrEmpty(nazevDatabaze))
                {
                    if (comboDetailDatabaze.Items.Count > 0)
                    {
                        // Upper case matches the listed names. A catalog not on the server leaves
                        // the selection empty.
                        comboDetailDatabaze.SelectedItem = nazevDatabaze.ToUpper();
                    }
                    else
                    {
                        // When the server could not be listed, the stored catalog becomes the only
                        // item so that it stays visible and is written back on save.
                        comboDetailDatabaze.Items.Add(nazevDatabaze);
                        comboDetailDatabaze.SelectedItem = comboDetailDatabaze.Items[0];
                    }
                }
                txtDetailTimeout.Text = _fenixDetail.ConnectTimeout.ToString();
                txtDetailAplikace.Text = _fenixDetail.ApplicationName;
                txtDetailPopis.Text = _fenixDetail.Popis;
                txtDetailAplikace.IsEnabled = comboDetailDatabaze.IsEnabled = txtDetailTimeout.IsEnabled = _fenixDetail.UseFenixConnect;
                refreshAplikaceProFenix(false);
            }
        }

        /// <summary>
        /// Tries NajdiBarvuKomboBoxu up to kolikrat times with tolerance 0, delta, 2·delta and so
        /// on, stopping at the first hit. The search runs on comboColors against
        /// _fenixDetail.Barva. With the defaults, a color that is 30 away on one channel from the
        /// nearest named color fails at 0 and 25 and matches at 50.
        /// </summary>
        private void NastavBarvuKomboBoxu(ComboBox kombo, int fenixBarva, int kolikrat = 3, int delta = 25)
        {
            int start = 0;
            for (int i = 1; i <= kolikrat; i++)
            {
                if (NajdiBarvuKomboBoxu(comboColors, _fenixDetail.Barva, start))
                    break;
                start += delta;
            }
        }

        private void tabAuditLog_Selected(object sender, RoutedEventArgs e)
        {
            LoadAuditLog();
        }

        /// <summary>
        /// Enter moves focus forward and keeps moving until a TextBox or PasswordBox has it, so
        /// Enter skips checkboxes, combos and buttons on the form.
        /// </summary>
        private void tabDetailAdd_PreviewKeyUp(object sender, KeyEventArgs e)
        {
            if (e.Key == Key.Return)
            {
                if (e.Source is TextBox)
                    ((TextBox)e.Source).MoveFocus(new TraversalRequest(FocusNavigationDirection.Next));
                if (e.Source is PasswordBox)
                    ((PasswordBox)e.Source).MoveFocus(new TraversalRequest(FocusNavigationDirection.Next));
                UIElement keyboardFocus = Keyboard.FocusedElement as UIElement;
                while (!(keyboardFocus is TextBox) && !(keyboardFocus is PasswordBox))
                {
                    keyboardFocus.MoveFocus(new TraversalRequest(FocusNavigationDirection.Next));
                    keyboardFocus = Keyboard.FocusedElement as UIElement;
                }
                e.Handled = true;
            }
        }

        /// <summary>
        /// Each shift followed by the byte cast keeps the low 8 bits. For example 0xFF123456 gives
        /// A=0xFF, R=0x12, G=0x34, B=0x56.
        /// </summary>
        private Color UIntToColor(uint color)
        {
            byte a = (byte)(color >> 24);
            byte r = (byte)(color >> 16);
            byte g = (byte)(color >> 8);
            byte b = (byte)color;
            return Color.FromArgb(a, r, g, b);
        }

        /// <summary>
        /// Applies _typZobrazeni by showing the matching tabs. Novy also resets the new form,
        /// Detail only shows its tabs and focuses the name (the data comes from naplnDetail), and
        /// Prehled reloads the grid with the current checkbox filter.
        /// </summary>
        private void zmenZobrazeni()
        {
            if (_typZobrazeni == enTypZobrazeni.Prehled && _strukturaId != null)
            {
                // Requires the parent to be a DockPanel. The method returns at once because this
                // instance is no longer displayed.
                DockPanel parentPanel = (DockPanel)this.Parent;
                parentPanel.Children.Clear();
                parentPanel.Children.Add(new ucFenix2Fenixy());
                return;
            }
            if (_typZobrazeni == enTypZobrazeni.Novy)
            {
                var conn = new Fenix2UsrConnect();
                _fenixNovy = new Fenix2Fenix();

                tabDetail.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabAdd.Visibility = Visibility.Visible;
                tabAdd.IsSelected = true;
                comboAddColors.ItemsSource = typeof(Colors).GetProperties();
                comboAddColors.SelectedItem = typeof(Colors).GetProperty("White");
                // Focus is queued at Input priority so that it runs after the tab has become
                // visible; an immediate Focus call on a collapsed element would not take effect.
                this.Dispatcher.BeginInvoke(System.Windows.Threading.DispatcherPriority.Input, (ThreadStart)(() => { this.txtAddNazev.Focus(); }));
                dgAddSeznamAplikaci.Columns.Clear();
                dgAddSeznamAplikaci.ItemsSource = null;
                dgAddSeznamAplikaci.Items.Clear();
                // VyprazdnitFormularNovyObjekt runs next and sets this field to "15", so that
                // value is what the form shows.
                txtAddTimeout.Text = conn.connectTimeout.ToString();
                txtAddKodAis.IsEnabled = false;
                VyprazdnitFormularNovyObjekt();
            }
            if (_typZobrazeni == enTypZobrazeni.Detail)
            {
                tabAdd.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Visible;
                tabAuditLog.Visibility = Visibility.Visible;
                tabDetail.IsSelected = true;
                // Queued like the Novy branch so that focus lands after tabDetail becomes visible.
                this.Dispatcher.BeginInvoke(System.Windows.Threading.DispatcherPriority.Input, (ThreadStart)(() => { this.txtDetailNazev.Focus(); }));
            }
            if (_typZobrazeni == enTypZobrazeni.Prehled)
            {
                tabAdd.Visibility = Visibility.Collapsed;
                tabDetail.Visibility = Visibility.Collapsed;
                tabAuditLog.Visibility = Visibility.Collapsed;
                tabList.Visibility = Visibility.Visible;
                // The grid reloads on every switch to the list, so changes saved on the other tabs
                // appear.
                RefreshFenixy(Convert.ToBoolean(checkPlatneZaznamy.IsChecked));
                tabList.IsSelected = true;
            }
        }

        /// <summary>
        /// Resets the new form and creates a fresh _fenixNovy. The server and login default to
        /// those of the moduly store connection, the timeout to 15, the color to White and the
        /// own-connection flag to true, and the database combo is emptied so the first test click
        /// lists the server's databases.
        /// </summary>
        private void VyprazdnitFormularNovyObjekt()
        {
            _fenixNovy = new Syvafen.IDM.Data.Fenix2Fenix();
            Core.Data.DataConnector dc = Core.Data.DataConnector.GetInstance(Core.Data.SQLConfig.enUloziste.moduly);
            OleDbCommand command = dc.GetNewCommand();

            txtAddAplikace.Text = string.Empty;
            txtAddHeslo.Password = string.Empty;
            txtAddKodAis.Text = string.Empty;
            txtAddNazev.Text = string.Empty;
            txtAddPopis.Text = string.Empty;
            // Cleared here and then filled from the connector two lines below, so the connector's
            // user is what remains.
            txtAddSQLlogin.Text = string.Empty;
            txtAddSQLserver.Text = command.Connection.DataSource;
            txtAddSQLlogin.Text = dc.Database.DBUser;
            txtAddTimeout.Text = "15";

            checkAddDefaultniFenix.IsChecked = false;
            // The chained assignment sets UseFenixConnect on the record and then the checkbox, so
            // both start as true.
            checkAddParametryDb.IsChecked = _fenixNovy.UseFenixConnect = true;
            checkAddPripojeniZR.IsChecked = false;
            comboAddColors.ItemsSource = typeof(Colors).GetProperties();
            comboAddColors.SelectedItem = typeof(Colors).GetProperty("White");
            comboAddDatabaze.Items.Clear();
        }

        private void btnAddAplikaceObnovit_Click(object sender, RoutedEventArgs e)
        {
        }

        private void btnAddAplikaceOdebrat_Click(object sender, RoutedEventArgs e)
        {
        }

        /// <summary>
        /// Saves the new record while keeping the form, tests the server when the record uses its
        /// own connection, and only then opens a new application form for _fenixNovy. If the test
        /// fails after the save, the record is already stored, and another click fails validation
        /// because the name now exists.
        /// </summary>
        private void btnAddAplikacePridat_Click(object sender, RoutedEventArgs e)
        {
            if (!ZapisNovyFenix(true))
            {
                return;
            }
            if (_fenixNovy.UseFenixConnect)
            {
                if (!TestovatPripojeniDbServeru(txtAddSQLserver, txtAddSQLlogin, txtAddHeslo,
                    comboAddDatabaze, false, true, false))
                {
                    return;
                }
            }
            DockPanel parentPanel = (DockPanel)this.Parent;
            parentPanel.Children.Clear();
            parentPanel.Children.Add(new ucFenix2Aplikace(enTypZobrazeni.Novy, _fenixNovy, true));
            e.Handled = true;
        }

        /// <summary>
        /// Validates the New form and inserts _fenixNovy. The success message is shown only after
        /// akceOk confirms the insert, and a failed save keeps the form. When budeNovaAplikace is
        /// true the form is kept, because the caller goes on to the application screen with
        /// _fenixNovy.
        /// </summary>
        private bool ZapisNovyFenix(bool budeNovaAplikace = false)
        {
            if (!OveritHodnotyFormularePredUlozenim(false))
            {
                return false;
            }
            var connStrParams = new Fenix2UsrConnect();
            // Requires a selected color, which zmenZobrazeni and VyprazdnitFormularNovyObjekt both
            // set to White.
            Color color = (Color)((PropertyInfo)(comboAddColors.SelectedItem)).GetValue(null, null);
            var barvaLameHex = ColorToUInt(color);
            if (color == Colors.Transparent)
                barvaLameHex = ColorToUInt(Colors.White);

            _fenixNovy.Nazev = txtAddNazev.Text.Trim();
            _fenixNovy.Barva = (int)barvaLameHex;
            _fenixNovy.IsDefault = checkAddDefaultniFenix.IsChecked.Value;
            _fenixNovy.UseFenixConnect = checkAddParametryDb.IsChecked.Value;
            if (string.IsNullOrEmpty(txtAddKodAis.Text) || !checkAddPripojeniZR.IsChecked.Value)
                _fenixNovy.KodAis = -1;
            else
                _fenixNovy.KodAis = Convert.ToInt32(txtAddKodAis.Text) > 0 ? Convert.ToInt32(txtAddKodAis.Text) : -1;
            _fenixNovy.DataSource = txtAddSQLserver.Text.Trim();
            _fenixNovy.UserId = txtAddSQLlogin.Text.Trim();
            _fenixNovy.Password = txtAddHeslo.Password.Trim();
            // The cast yields null when no database is selected, unlike the detail path, which
            // stores an empty string.
            _fenixNovy.InitialCatalog = (string)comboAddDatabaze.SelectedItem;
            // An empty timeout becomes 0 here, while the detail form falls back to 15.
            if (string.IsNullOrEmpty(txtAddTimeout.Text))
                _fenixNovy.ConnectTimeout = 0;
            else
                _fenixNovy.ConnectTimeout = Convert.ToInt32(txtAddTimeout.Text) > 0 ? Convert.ToInt32(txtAddTimeout.Text) : 0;
            _fenixNovy.ApplicationName = txtAddAplikace.Text.Trim();
            // Language and integrated security come from a fresh Fenix2UsrConnect instead of fixed
            // values.
            _fenixNovy.ConnectString = "Application Name="+ _fenixNovy.ApplicationName + "; Connect Timeout=" + _fenixNovy.ConnectTimeout.ToString() +"; Current Language="+ connStrParams.currentLanguage +"; Data Source=" + _fenixNovy.DataSource + "; Initial Catalog=" + _fenixNovy.InitialCatalog + "; Integrated Security="+(connStrParams.integratedSecurity? "True" : "False") +"; User ID=" + _fenixNovy.UserId + "; Password=" + _fenixNovy.Password + "";

            _fenixNovy.Popis = txtAddPopis.Text.Trim();
            _fenixNovy.UlozitNovyZaznam();
            if (!_fenixNovy.akceOk)
                return false;

            if (!budeNovaAplikace)
                MessageBox.Show("Nový Fenix byl úspěšně uložen.", "Uložení Fenixu", MessageBoxButton.OK, MessageBoxImage.Information);
            else
                MessageBox.Show("Nový Fenix byl úspěšně uložen." + System.Environment.NewLine + System.Environment.NewLine + " Pokračujte pořízením nové aplikace pro tento Fenix.", "Uložení Fenixu", MessageBoxButton.OK, MessageBoxImage.Information);
            var uspech = _fenixNovy.akceOk;
            // Clearing the form replaces _fenixNovy, so it is skipped when the caller still needs
            // the saved record for the application form.
            if (!budeNovaAplikace)
                VyprazdnitFormularNovyObjekt();
            if (!uspech)
                return false;
            return true;
        }

        private void btnAddSave_Click(object sender, RoutedEventArgs e)
        {
            // After a successful insert the control returns to the list and the tree is rebuilt so
            // that the new record appears.
            if (ZapisNovyFenix(false))
            {
                _typZobrazeni = enTypZobrazeni.Prehled;
                zmenZobrazeni();
                NavigacniStromZnovuNacist("");
            }
            e.Handled = true;
            return;
        }

        private void btnAddTestPripojeni_Click(object sender, RoutedEventArgs e)
        {
            // As on the detail tab, the first click lists the server's databases and later clicks
            // test the selected one.
            if (comboAddDatabaze.Items.Count == 0)
            {
                TestovatPripojeniDbServeru(txtAddSQLserver, txtAddSQLlogin, txtAddHeslo,
                    comboAddDatabaze, true, true);
            }
            else
            {
                TestovatDatabazovePripojeni(txtAddSQLserver, txtAddSQLlogin, txtAddHeslo, comboAddDatabaze, true);
            }
        }

        private void btnAddZpet_Click(object sender, RoutedEventArgs e)
        {
            // Leaves without saving; the next switch to Novy clears the form.
            _typZobrazeni = enTypZobrazeni.Prehled;
            zmenZobrazeni();
        }

        private void comboAddColors_SelectionChanged(object sender, SelectionChangedEventArgs e)
        {
            // Shows the chosen color beside the new-form combo.
            Color color = (Color)((PropertyInfo)(comboAddColors.SelectedItem)).GetValue(null, null);
            lblAddBarva.Background = new SolidColorBrush(color);
        }

        private void checkAddDefaultniFenix_Checked(object sender, RoutedEventArgs e)
        {
        }

        private void checkAddDefaultniFenix_Unchecked(object sender, RoutedEventArgs e)
        {

        }

        private void checkAddParametryDb_Checked(object sender, RoutedEventArgs e)
        {
        }

        private void checkAddParametryDb_Unchecked(object sender, RoutedEventArgs e)
        {
            CheckBox chkBox = (CheckBox)sender;
            // Passes detail false, so the flag is written to _fenixNovy and the new-form controls
            // are updated.
            NastavitPristupnostPrvkuPripojeni(chkBox, false);
        }

        private void checkAddPripojeniZR_CheckedChanged(object sender, RoutedEventArgs e)
        {
            CheckBox chkBox = (CheckBox)sender;
            // Keeps Kód AIS on the new form editable only while its ZR box is checked, matching
            // the validation rule.
            txtAddKodAis.IsEnabled = chkBox.IsChecked.Value;
        }

        private void tabAddAdd_PreviewKeyUp(object sender, KeyEventArgs e)
        {
        }
    }
}

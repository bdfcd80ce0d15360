/*
 * A WPF user control for editing one database connection: database type, server, login, password
 * and database name. The two-argument Fill loads values through SQLConfig for a given storage, or
 * for none, in which case SaveConfiguration later writes the inputs to every storage except
 * FenixIdm and FenixIdmUser. Connection tests build a config from the inputs and either ask
 * DataConnector for the server time or, on the Pantheon tab, use HegConnection. The result lands
 * in IsConnectionOk and ConnectionOkText, the icon is redrawn, and MainWindow is asked to update
 * the other controls via CheckOtherConnectionsBySelected. Editing any field switches the icon to
 * the untested state.
 */
using System;
using System.Text;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;
using System.Windows.Media.Imaging;
using Syvafen.Core.Data;



namespace Syvafen.IDM.ConfigEditorUtil
{
    /// <summary>
    /// Interaction logic for ucSqlSettings.xaml
    /// </summary>
    public partial class ucSqlSettings
    {
        private readonly Crypto crypto = new Crypto();
        /// <summary>
        /// Storage-bound config kept by the two-argument Fill for SaveConfiguration; null means
        /// save for all storages, and it stays null until Fill is called.
        /// </summary>
        private SQLConfig _sqlConfig;

        /// <summary>
        /// Set only by the two-argument Fill, from the SQLConfig built there; with no storage given
        /// it comes from the FenixKorist config.
        /// </summary>
        public string ConfigFileName { get; private set; }

        /// <summary>
        /// Joins type, server, login, password and database with no separators; unlike IsSameAs it
        /// includes the type and compares case-sensitively.
        /// </summary>
        public string StringForCompare
        {
            get
            {
                var concatString = new StringBuilder();

                // Unboxing a null SelectedItem to enDatabaze throws, so the getter needs a
                // selected type, which Fill provides.
                concatString.Append(Convert.ToString((enDatabaze)this.CmbTypSql.SelectedItem));
                concatString.Append(this.TxtSqlServer.Text);
                concatString.Append(this.TxtLogin.Text);
                concatString.Append(this.TxtHeslo.Password);
                concatString.Append(this.TxtDatabaze.Text);

                return concatString.ToString();
            }
        }

        /// <summary>
        /// Příznak informující, zda test připojení proběhl v pořádku nebo s chybou. 
        /// Hodnota false je i v případě, kdy test nebyl vůbec zapnut.
        /// </summary>
        public bool IsConnectionOk { get; set; }
        /// <summary>
        /// Text informující o chybě při posledním neúspěšném testu připojení.
        /// </summary>
        public string ConnectionOkText { get; set; }
        /// <summary>
        /// Úložiště, do kterého se mají data ukládat případně, kde se má testovat připojení.
        /// </summary>
        public SQLConfig.enUloziste StorageType { get; set; }

        /// <summary>
        /// Naplnění parametrů ze zadané konfigurace
        /// </summary>
        public void Fill(SQLConfig.enUloziste? uloziste, Syvafen.Core.Data.Config config)
        {
            // Without a storage, FenixKorist is still read so the form shows some values.
            _sqlConfig = uloziste.HasValue ? new SQLConfig(uloziste.Value, config) : new SQLConfig(SQLConfig.enUloziste.FenixKorist, config);

            // For Pantheon the server box holds an application server URI rather than a SQL server
            // name.
            if (uloziste == SQLConfig.enUloziste.FenixPantheon)
            {
                LblSqlServer.Content = "Aplikační server (URI):";
            }

            // The combo must contain the boxed enum values before SelectedItem is assigned,
            // otherwise the selection cannot match an item.
            foreach (var item in Enum.GetValues(typeof (enDatabaze)))
            {
                CmbTypSql.Items.Add(item);
            }

            StorageType = (uloziste.HasValue ? uloziste.Value : SQLConfig.enUloziste.FenixKorist);

            CmbTypSql.SelectedItem = _sqlConfig.TypDatabaze;
            TxtSqlServer.Text = _sqlConfig.Server;
            TxtLogin.Text = _sqlConfig.Login;
            TxtHeslo.Password = _sqlConfig.Password;
            TxtDatabaze.Text = _sqlConfig.Database;
            ConfigFileName = _sqlConfig.ConfigFileName;

            // Dropping the config puts SaveConfiguration into its save-for-every-storage mode.
            if (!uloziste.HasValue)
            {
                _sqlConfig = null;
            }
        }

        /// <summary>
        /// Naplnění parametrů ze zadaného uživatelského controlu
        /// </summary>
        /// <param name="settings"></param>
        public void Fill(ucSqlSettings settings)
        {
            // Only input values are copied, not IsConnectionOk, ConnectionOkText or
            // ConfigFileName; any value that changes raises the change handlers, which show the
            // untested icon.
            if (settings == null)
                return;

            this.CmbTypSql.SelectedItem = settings.CmbTypSql.SelectedItem;
            this.TxtSqlServer.Text = settings.TxtSqlServer.Text;
            this.TxtLogin.Text = settings.TxtLogin.Text;
            this.TxtHeslo.Password = settings.TxtHeslo.Password;
            this.TxtDatabaze.Text = settings.TxtDatabaze.Text;
        }
        /// <summary>
        /// Naplní formulář z dané konfigurace
        /// </summary>
        /// <param name="uloziste">Je uloziste</param>
        /// <param name="config">pokud není předán, formulář se nenaplní</param>
        public void Copy(SQLConfig.enUloziste? uloziste, Syvafen.Core.Data.Config config)
        {
            // Unlike Fill, this leaves _sqlConfig, StorageType, ConfigFileName and the combo items
            // untouched, so the combo must already have been filled.
            if (config == null)
                return;

            ISQLConfig result = uloziste.HasValue ? new SQLConfig(uloziste.Value, config) : new SQLConfig(SQLConfig.enUloziste.FenixKorist, config);

            CmbTypSql.SelectedItem = result.TypDatabaze;
            TxtSqlServer.Text = result.Server;
            TxtLogin.Text = result.Login;
            TxtHeslo.Password = result.Password;
            TxtDatabaze.Text = result.Database;
        }

        /// <summary>
        /// Window.GetWindow returns null while the control is not in a window. If the host is not a
        /// MainWindow, the cast throws and the error is shown in a message box.
        /// </summary>
        public void RefreshConnectionInfoIncludingOtherUc()
        {
            RefreshConnectionIcon();

            try
            {
                var mainWin = (MainWindow)Window.GetWindow(this);

                if (mainWin != null)
                {
                    mainWin.CheckOtherConnectionsBySelected(this);
                }
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba");
            }
        }
        public void RefreshConnectionIcon()
        {
            // Both icons are loaded as resources from this assembly; the tooltip shows the server
            // time or error text from the last test.
            ImgConnIco.Source = IsConnectionOk ? new BitmapImage(new Uri("/Syvafen.IDM.ConfigEditorUtil;component/Images/connection_ok.ico", UriKind.Relative)) : new BitmapImage(new Uri("/Syvafen.IDM.ConfigEditorUtil;component/Images/connection_error.ico", UriKind.Relative));
            ImgConnIco.ToolTip = ConnectionOkText;
        }

        /// <summary>
        /// Jsou stejná zobrazovaná data (bez typu Db)
        /// </summary>
        /// <param name="settings"></param>
        /// <param name="setConnectionOk"></param>
        /// <returns></returns>
        public bool IsSameAs(ucSqlSettings settings, bool setConnectionOk)
        {
            // Server, login and database are compared case-insensitively via ToUpper, the password
            // exactly, and the database type not at all. For example, "srv\SQL" and "SRV\sql"
            // match. A null settings throws.
            if ((settings.TxtSqlServer.Text.ToUpper() == TxtSqlServer.Text.ToUpper())
                && (settings.TxtLogin.Text.ToUpper() == TxtLogin.Text.ToUpper())
                && (settings.TxtHeslo.Password == TxtHeslo.Password)
                && (settings.TxtDatabaze.Text.ToUpper() == TxtDatabaze.Text.ToUpper()))
            {
                if (setConnectionOk)
                {
                    // Taking over the other control's status lets one test mark every control with
                    // the same inputs.
                    IsConnectionOk = settings.IsConnectionOk;
                    ConnectionOkText = settings.ConnectionOkText;
                    RefreshConnectionIcon();
                }
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Uložení konfigurace
        /// </summary>
        public void SaveConfiguration()
        {
            // The loop runs once for every storage value except the two skipped ones, each with a
            // fresh SQLConfig filled from the same inputs and saved by Ulozit.
            if (_sqlConfig == null)//Když není konfigurace předaná, budu ukládat pro všechna úložiště
            {
                foreach (SQLConfig.enUloziste item in Enum.GetValues(typeof(SQLConfig.enUloziste)))
                {
                    if ((item != SQLConfig.enUloziste.FenixIdm) && (item != SQLConfig.enUloziste.FenixIdmUser))
                    {
                        _sqlConfig = new SQLConfig(item);
                        FillFromInput(_sqlConfig);
                        _sqlConfig.Ulozit();
                    }
                }

                // Reset to null so that a later save again writes to all storages.
                _sqlConfig = null;
            }
            else
            {
                FillFromInput(_sqlConfig);
                _sqlConfig.Ulozit();
            }
        }
        /// <summary>
        /// Provede otestování připojení k databázi, v případě neúspěchu zobrazí chybové hlášení jen ve formě ikony
        /// </summary>
        public void CheckConnectionQuietly()
        {
            // Same check as the connection button but without message boxes; the result is visible
            // only as the icon and its tooltip.
            var config = new SQLConfig(SQLConfig.enUloziste.FenixKorist);//není důležité, pro jaký typ uložiště testuji, stejně jde o jeden vstup
            FillFromInput(config);

            var dc = new DataConnector(config);

            try
            {
                var dbTime = dc.getServerDateTime();

                // ToShortTimeString uses the current culture's short time pattern.
                string connOkText = String.Format("Čas na serveru v době testu připojení byl {0}.", dbTime.ToShortTimeString());
                IsConnectionOk = true;
                ConnectionOkText = connOkText;

                RefreshConnectionInfoIncludingOtherUc();
            }
            catch (Exception ex)
            {
                IsConnectionOk = false;
                ConnectionOkText = ex.Message;

                RefreshConnectionInfoIncludingOtherUc();
            }
        }

        /// <summary>
        /// Copies the inputs into the given config. An exception during the copy, such as no
        /// selected type, is shown to the user and not rethrown, so the caller goes on with a
        /// partly filled config.
        /// </summary>
        private void FillFromInput(ISQLConfig resultToFill)
        {
            if (resultToFill == null)
                throw new ArgumentNullException("resultToFill");

            try
            {
                resultToFill.TypDatabaze = (enDatabaze)CmbTypSql.SelectedItem;
                resultToFill.Server = TxtSqlServer.Text;
                resultToFill.Login = TxtLogin.Text;
                resultToFill.Password = TxtHeslo.Password;
                resultToFill.Database = TxtDatabaze.Text;
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při kopírování konfigurace");
            }
        }
        /// <summary>
        /// Shown after any edit. Only the icon and tooltip change; IsConnectionOk and
        /// ConnectionOkText keep the last test values until the next test.
        /// </summary>
        private void SetUnknownConnectionIcon()
        {
            ImgConnIco.Source = new BitmapImage(new Uri("/Syvafen.IDM.ConfigEditorUtil;component/Images/connection_unknown.ico", UriKind.Relative));
            ImgConnIco.ToolTip = "Připojení zatím nebylo otestováno.";
        }

        /// <summary>
        /// IsConnectionOk starts false; the icon shown before any edit or test is whatever the XAML
        /// sets.
        /// </summary>
        public ucSqlSettings()
        {
            InitializeComponent();
            IsConnectionOk = false;
        }
        public ucSqlSettings(bool isFenixI)
        {
            InitializeComponent();
            IsConnectionOk = false;
        }

        /// <summary>
        /// Only a double click starts the quiet test; single clicks do nothing.
        /// </summary>
        private void ImgConnIcoMouseLeftButtonDown(object sender, MouseButtonEventArgs e)
        {
            if (e.ClickCount == 2)
            {
                CheckConnectionQuietly();
                return;
            }
        }

        private void BtnSpojeniClick(object sender, RoutedEventArgs e)
        {
            // Relies on the visual structure: the control's parent is a Grid whose parent is a
            // TabItem, otherwise a cast throws. The tab name is compared case-insensitively.
            var tabItemPantheonName = ((TabItem)((Grid)this.Parent).Parent).Name;

            if (tabItemPantheonName.ToUpper() == "TABFENIXPANTHEON")
            {
                // The shared input boxes map onto Pantheon terms: server becomes AppServer and
                // database becomes DbProfil.
                HegConnection heg = new HegConnection
                {
                    AppServer = TxtSqlServer.Text,
                    Login = TxtLogin.Text,
                    Password = TxtHeslo.Password,
                    DbProfil = TxtDatabaze.Text,
                };

                var hegChyba = "";

                this.Cursor = Cursors.Wait;

                // VerifyHeGConnect returns success as a bool and passes the error text back
                // through the ref argument.
                if (heg.VerifyHeGConnect(ref hegChyba))
                {
                    this.Cursor = Cursors.Arrow;
                    msgBoxWithDetails.ShowInformation("Test spojení byl úspěšně dokončen.", "Připojení k db " + heg.DbProfil + " je v pořádku.", msgBoxWithDetails.enIconStyle.Upozorneni, "Informace");

                    IsConnectionOk = true;

                    RefreshConnectionInfoIncludingOtherUc();
                }
                else
                {
                    // The cursor is restored before the modal message box so the user does not see
                    // a wait cursor while reading it.
                    this.Cursor = Cursors.Arrow;
                    IsConnectionOk = false;
                    ConnectionOkText = hegChyba;
                    RefreshConnectionInfoIncludingOtherUc();
                    msgBoxWithDetails.ShowInformation("Při testu připojení k db Pantheon došlo k chybě.", hegChyba,
                        msgBoxWithDetails.enIconStyle.Chyba, "Problém při testu připojení.");
                }
                this.Cursor = Cursors.Arrow;
            }
            else
            {
                // Same test as CheckConnectionQuietly, but the user also gets a message box with
                // the server time or the error.
                var config = new SQLConfig(SQLConfig.enUloziste.FenixKorist);//není důležité, pro jaký typ uložiště testuji, stejně jde o jeden vstup
                FillFromInput(config);

                var dc = new DataConnector(config);

                try
                {
                    var dbTime = dc.getServerDateTime();

                    string connOkText = String.Format("Čas na serveru v době testu připojení byl {0}.", dbTime.ToShortTimeString());
                    msgBoxWithDetails.ShowInformation("Test spojení byl úspěšně dokončen.", connOkText, msgBoxWithDetails.enIconStyle.Upozorneni, "Informace");

                    IsConnectionOk = true;
                    ConnectionOkText = connOkText;

                    RefreshConnectionInfoIncludingOtherUc();
                }
                catch (Exception ex)
                {
                    IsConnectionOk = false;
                    ConnectionOkText = ex.Message;

                    RefreshConnectionInfoIncludingOtherUc();

                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Při testu spojení došlo k chybě.");
                }
            }
        }

        /// <summary>
        /// The exact type check means only a plain TextBox is treated as a text box; other senders
        /// select all only if they are a PasswordBox.
        /// </summary>
        private void TextBoxFocus(object sender, RoutedEventArgs e)
        {
            if (sender.GetType() == typeof(TextBox))
            {
                ((TextBox)sender).SelectAll();
            }
            else
            {
                var passBox = sender as PasswordBox;
                if (passBox != null)
                    passBox.SelectAll();
            }
        }

        private void TextBoxTextChanged(object sender, TextChangedEventArgs e)
        {
            SetUnknownConnectionIcon();
        }
        /// <summary>
        /// Attached to the password box's change event, which has RoutedEventArgs rather than
        /// TextChangedEventArgs.
        /// </summary>
        private void PassBoxTextChanged(object sender, RoutedEventArgs e)
        {
            SetUnknownConnectionIcon();
        }

    }


}

/*
 * Loads and saves a few named settings (the upload address in txtUpload, the database type in
 * CmbTypSql, and the SAU path) in one of two stores. If AppConfig.DbUdajuRor is "PNT", the store
 * is the lcs.ror_konfig table, reached through the shared static HegConnection and ServiceGate
 * requests. Otherwise it is the sau_uziv_nast table, reached through the Fenix DataConnector with
 * positional OleDb parameters. Fill must run first: it stores the ApplicationConfig that every
 * save path reads, and for "PNT" it opens the connection the read helpers use. Saves go through
 * UlozitKonfiguraciRor, which checks whether the item exists and then updates it or inserts it
 * with a new id. Button handlers test the web service at the upload address and switch the main
 * window to a single tab.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Drawing.Imaging;
using System.Diagnostics;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Documents;
using System.Windows.Input;
using System.Windows.Media.Imaging;
using System.Windows.Shapes;
using Noris.Clients.ServiceGate;
using Noris.WS.ServiceGate;
using Syvafen.Core.Data;
using Lcs.ServiceGateAdapter;
using System.IO;

namespace Syvafen.IDM.ConfigEditorUtil
{
    /// <summary>
    /// Interaction logic for ucRorKonfig.xaml
    /// </summary>
    public partial class ucRorKonfig : System.Windows.Controls.UserControl
    {
        /// <summary>
        /// Static, so every instance of this control shares one connection. Null means no verified
        /// connection yet. HegPripojeni and Fill assign it, and both set it back to null when
        /// verification fails.
        /// </summary>
        private static HegConnection _HegConnection;

        /// <summary>
        /// Can be null until HegPripojeni, or Fill on the "PNT" branch, has verified a connection.
        /// </summary>
        public HegConnection HGConnection
        {
            get { return _HegConnection; }
        }

        /// <summary>
        /// SaveSauPath and UlozitKonfiguraciRor read DbUdajuRor from this field, so Fill or the
        /// AppConfig setter must have assigned it before any save.
        /// </summary>
        private ApplicationConfig _appConfig;

        public ApplicationConfig AppConfig
        {
            get { return _appConfig; }
            set { _appConfig = value; }
        }

        public ucRorKonfig()
        {
            // Must run first, because ImgConnIco and the other XAML elements only exist once
            // InitializeComponent has built them.
            this.InitializeComponent();

            // zobrazi splash screen při otevření konfiguračního editoru
            SplashScreen splashScreen = new SplashScreen();
            splashScreen.Show();          
            splashScreen.Close();
            

            // připojovací ikonku zatím nelze testvoat
            ImgConnIco.Source = new BitmapImage(new Uri(@"/Syvafen.IDM.ConfigEditorUtil;component/Images/connection_unknown.ico", UriKind.Relative));   //nelze testovat
            // The icon starts in the "unknown" state. OtestovatPřipojeníWebSluzba later switches
            // it to the ok or error icon.
            ImgConnIco.ToolTip = "Připojení zatím nebylo otestováno.";
        }

        /// <summary>
        /// vrací cestu k SAU.exe
        /// </summary>
        /// <returns></returns>
        internal string GetCestaSau(bool jePNT = false)
        {
            // With jePNT the method returns an empty string at once, without reading anything and
            // without a warning.
            if (jePNT)
                return "";

            // This returns "" when no row holds HA_SAU_cesta and null when the query failed.
            // IsNullOrEmpty catches both cases.
            string Cesta = VratitPolozkuKonfiguraceSauUzivNast("HA_SAU_cesta");
            if (string.IsNullOrEmpty(Cesta))
            {
                string podrobnosti = "Cesta k soboru SAU.exe je prázdná" + Environment.NewLine;
                podrobnosti = podrobnosti + "Vyberte cestu k souboru SAU.exe na záložce Ostatní." + Environment.NewLine;
                msgBoxWithDetails.ShowInformation("Cesta k soboru SAU.exe je prázdná", podrobnosti, msgBoxWithDetails.enIconStyle.Chyba, "Helios Konfigurace IDM a KZR");
            }
            // After the warning the empty or null value is still returned, so callers must handle
            // it themselves.
            return Cesta;

        }

        public bool HegPripojeni()
        {
            // A connection that verified once is reused as it is and is not checked again. Only a
            // null field leads to a new attempt.
            if (_HegConnection != null) return true;

            // Server, login, password and database profile come from the UcSqlFenixPantheon tab of
            // the main window, each trimmed of surrounding spaces.
            MainWindow p = System.Windows.Application.Current.MainWindow as MainWindow;


            _HegConnection = new HegConnection();
            _HegConnection.AppServer = p.UcSqlFenixPantheon.TxtSqlServer.Text.Trim();
            _HegConnection.Login = p.UcSqlFenixPantheon.TxtLogin.Text.Trim();
            _HegConnection.Password = p.UcSqlFenixPantheon.TxtHeslo.Password.Trim();
            _HegConnection.DbProfil = p.UcSqlFenixPantheon.TxtDatabaze.Text.Trim();
            string Chyba = "";


            // The wait cursor covers the verification, and both outcomes restore the arrow cursor.
            this.Cursor = System.Windows.Input.Cursors.Wait;
            if (_HegConnection.VerifyHeGConnect(ref Chyba) == false)
            {
                this.Cursor = System.Windows.Input.Cursors.Arrow;
                msgBoxWithDetails.ShowInformation("Při připojení k db Pantheon došlo k chybě (m. HegPripojeni).", Chyba, msgBoxWithDetails.enIconStyle.Chyba, "Problém připojení.");
                // Clearing the field makes the next call build a new connection from the current
                // field values instead of reusing one that failed.
                _HegConnection = null;
                return false;
            }

            this.Cursor = System.Windows.Input.Cursors.Arrow;
            return true;


        }

        internal void Fill(ApplicationConfig appConfig)
        {
            // Stored first, so the save methods can read DbUdajuRor even if this method returns
            // early on a failed connection.
            _appConfig = appConfig;


            // Lokální proměnné do kterých se načtou data
            string strTypSql;

            // The combo gets every enDatabaze value in enum declaration order. The index search
            // below depends on that same order.
            foreach (enDatabaze item in Enum.GetValues(typeof(enDatabaze)))
            {
                CmbTypSql.Items.Add(item);
            }
            // Index 0 is the default. The "PNT" branch keeps it, because it never reads ror_typdb.
            CmbTypSql.SelectedIndex = 0;

            // Unlike HegPripojeni, this branch always builds a new connection and replaces any
            // existing one. If verification fails it returns before txtUpload is filled.
            if (appConfig.DbUdajuRor == "PNT")
            {
                // pokud je ROR v pantheonu, je použita HeGEditor databáze Pantheon na záložce SQL server - Fenix/Pantheon jako výchozí
                MainWindow p = System.Windows.Application.Current.MainWindow as MainWindow;


                _HegConnection = new HegConnection();
                _HegConnection.AppServer = p.UcSqlFenixPantheon.TxtSqlServer.Text.Trim();
                _HegConnection.Login = p.UcSqlFenixPantheon.TxtLogin.Text.Trim();
                _HegConnection.Password = p.UcSqlFenixPantheon.TxtHeslo.Password.Trim();
                _HegConnection.DbProfil = p.UcSqlFenixPantheon.TxtDatabaze.Text.Trim();
                string Chyba = "";


                this.Cursor = System.Windows.Input.Cursors.Wait;
                if (_HegConnection.VerifyHeGConnect(ref Chyba) == false)
                {
                    this.Cursor = System.Windows.Input.Cursors.Arrow;
                    msgBoxWithDetails.ShowInformation("Při testu připojení k db Pantheon došlo k chybě (m. Fill).", Chyba, msgBoxWithDetails.enIconStyle.Chyba, "Problém při testu připojení.");
                    _HegConnection = null;
                    return;
                }

                this.Cursor = System.Windows.Input.Cursors.Arrow;



                // Reads from lcs.ror_konfig through the connection verified just above.
                // VratitPolozkuKonfiguraceRorPantheon does not connect by itself.
                txtUpload.Text = VratitPolozkuKonfiguraceRorPantheon("ror_upload");
            }
            else
            {
                // The non-"PNT" values come from sau_uziv_nast through the Fenix connector.
                txtUpload.Text = VratitPolozkuKonfiguraceRor("ror_upload");


                strTypSql = VratitPolozkuKonfiguraceRor("ror_typdb");
                // An empty stored type defaults to the MSSQL name. A null result from a failed
                // query is not equal to "" and matches no enum name, so the combo stays at index
                // 0.
                if (strTypSql == "")
                {
                    enDatabaze et = enDatabaze.MSSQL;
                    strTypSql = et.ToString();
                }
                //nastaveni combo vyberu na databazi co se nahrala
                int poradi = 0;
                // poradi tracks the position in the same GetValues sequence used to fill the combo.
                // Example: if the stored name is the third enum value, SelectedIndex becomes 2.
                foreach (enDatabaze item in Enum.GetValues(typeof(enDatabaze)))
                {
                    // The comparison is exact and case-sensitive. A stored name that matches no
                    // enum value leaves SelectedIndex at 0.
                    if (item.ToString() == strTypSql)
                    {
                        CmbTypSql.SelectedIndex = poradi;
                    }
                    poradi = poradi + 1;
                }
            }        
        }

        private void btnVyberZnakClick(object sender, RoutedEventArgs e)
        {
            try
            {
                VybratObrazekZnakuMesta();
            }
            catch (Exception ex)
            {
                // Any exception from the file dialog is shown in an error box and goes no further.
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Nelze vybrat soubor s obrázkem znaku");
            }
        }

        private void TextBoxFocus(object sender, RoutedEventArgs e)
        {
        }

        private void txtIco_KeyUp(object sender, KeyEventArgs e)
        {
            TextBox txt = sender as TextBox;

            // The caret is saved first because assigning Text moves it.
            int nCaretPosition = txt.SelectionStart;

            string sNum = string.Empty;
            // Keeps only digits and control characters. For example, "12a3" becomes "123".
            foreach (char c in txt.Text.ToCharArray())
                if (char.IsDigit(c) || char.IsControl(c))
                    sNum += c.ToString();
            txt.Text = sNum;

            // The caret goes back to its old position, limited to the new length. In "12a3" with
            // the caret at 3 the result is "123" with the caret at 3. In "a" with the caret at 1
            // the result is "" with the caret at 0.
            txt.SelectionStart = (nCaretPosition <= txt.Text.Length ? nCaretPosition : txt.Text.Length);
        }

        private void TextBoxTextChanged(object sender, TextChangedEventArgs e)
        {
        }

        public bool SaveSauPath(string cestaSau)
        {
            // Outside "PNT" the Fenix database must answer before writing. For "PNT",
            // UlozitKonfiguraciRor connects through HegPripojeni instead.
            if (_appConfig.DbUdajuRor != "PNT")
            {
                if (!KontrolaPripojeniDbFenix()) return false;
            }
            if (UlozitKonfiguraciRor("HA_SAU_cesta", cestaSau.Trim()) == false) return false;

            return true;
        }

        public bool SaveConfiguration(bool jePNT = false)
        {
            // jePNT only decides whether Fenix is checked. The store actually written is chosen
            // inside UlozitKonfiguraciRor from _appConfig.DbUdajuRor.
            if (!jePNT)
            {
                if (!KontrolaPripojeniDbFenix()) return false;
            }

            // SelectedItem.ToString() stores the enum name, the same form Fill compares against.
            // Saving stops at the first failure, but a ror_typdb already written stays written.
            if (UlozitKonfiguraciRor("ror_typdb", CmbTypSql.SelectedItem.ToString()) == false) return false;

            if (UlozitKonfiguraciRor("ror_upload", txtUpload.Text.Trim()) == false) return false;

            return true;
        }
               

        private bool KontrolaPripojeniDbFenix()
        {
            // If database, server or login is empty, the user gets a warning and no connection is
            // attempted. The password is not part of this check.
            SQLConfig SQLConfig = new SQLConfig(SQLConfig.enUloziste.Fenix);    // připojení k db Fenix
            if (string.IsNullOrEmpty(SQLConfig.Database) || string.IsNullOrEmpty(SQLConfig.Server) || string.IsNullOrEmpty(SQLConfig.Login))
            {
                msgBoxWithDetails.ShowInformation("V konfiguračním souboru nebyly nalezeny údaje pro připojení k db Fenix.", "Připojení k db Fenix", msgBoxWithDetails.enIconStyle.Upozorneni, "Test připojení k databázi");	// Warning
                return false;
            }

            DataConnector dataConnector = new DataConnector(SQLConfig);		// připojení k db Fenix
            try
            {
                // The server time serves only as a round-trip probe. Its value is not kept; only
                // an exception counts as failure.
                dataConnector.getServerDateTime();
            }
            catch (Exception ex)	//Make Connection failure
            {
                // Any exception from the probe is shown as a warning and reported as false.
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Upozorneni, "Test připojení k databázi");	// Warning
                return false;
            }

            return true;
        }

        private void FillFromInput(ISQLConfig resultToFill)
        {
            // Only null throws. Every later error is caught and shown.
            if (resultToFill == null)
                throw new ArgumentNullException("resultToFill");

            try
            {

                MainWindow p = System.Windows.Application.Current.MainWindow as MainWindow;
                // Values are copied from the UcSqlFenix tab only when its type combo has items.
                // SelectedItem is cast directly to enDatabaze.
                if (p.UcSqlFenix.CmbTypSql.Items.Count != 0)
                {
                    resultToFill.TypDatabaze = (enDatabaze)p.UcSqlFenix.CmbTypSql.SelectedItem;
                    resultToFill.Server = p.UcSqlFenix.TxtSqlServer.Text.Trim();
                    resultToFill.Login = p.UcSqlFenix.TxtLogin.Text.Trim();
                    resultToFill.Password = p.UcSqlFenix.TxtHeslo.Password.Trim();
                    resultToFill.Database = p.UcSqlFenix.TxtDatabaze.Text.Trim();
                }
                else
                {
                    resultToFill = null;
                }
            }
            catch (Exception ex)
            {
                // Exceptions, such as a failed cast of SelectedItem, are shown and swallowed, and
                // the method then returns normally.
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při načítání konfigurace ROR");
            }
        }

        private bool KontrolaSoubor(string soubor)
        {
            long delka = 0;
            // An empty or whitespace-only path returns false before any file access.
            if (soubor.Trim().Length == 0)
                return false;
            try
            {
                // Reading Length throws for a missing file. The catch shows a message and leaves
                // delka at 0.
                FileInfo fileInfo = new FileInfo(soubor);
                delka = fileInfo.Length;
            }
            catch (Exception)
            {
                msgBoxWithDetails.ShowInformation("Vybraný soubor nebyl nalezen nebo cesta k němu není správná. Soubor obrázku nebude uložen pro ROR.", "", msgBoxWithDetails.enIconStyle.Upozorneni, "Velikost souboru obrázku");
            }

            // 1024 * 512 is 524288 bytes. A file of exactly that size passes without a message;
            // one byte more shows the warning.
            if (delka > (1024 * 512))
            {
                msgBoxWithDetails.ShowInformation("Vybraný soubor je příliš velký (max. 524 kB). Soubor obrázku nebude uložen pro ROR.", "", msgBoxWithDetails.enIconStyle.Upozorneni, "Velikost souboru obrázku");
            }
            return true;
        }
        

        private bool UlozitKonfiguraciRorPantheon(string polozka, string hodnota)
        {
            // The existence lookup and the insert both need the shared connection, so a failed
            // verification stops here with false.
            bool ok = HegPripojeni();
            if (ok == false)
            {
                return false;
            }
            // Gives the record number of an existing item, or 0 when none exists. That number is
            // passed on as recNumber.
            int cislo = ExistujePolozkaPantheon(polozka);
            UlozitNovyPantheon(polozka, hodnota, cislo);

            return true;
        }

        private bool UlozitKonfiguraciRor(string polozka, string hodnota)
        {
            int id;
            // For "PNT" the whole save goes to lcs.ror_konfig, and none of the sau_uziv_nast steps
            // below run.
            if (_appConfig.DbUdajuRor == "PNT")
            {
                return UlozitKonfiguraciRorPantheon(polozka, hodnota);
            }

            // ExistujePolozka also returns false when its query fails, so a failed check leads to
            // the insert branch.
            if (ExistujePolozka(polozka))
            {
                if (!Ulozit(polozka, hodnota)) //update
                {
                    return false;
                }
            }
            else
            {
                // ZiskatMaximalniId returns 0 only after an exception, so 0 here means the new id
                // could not be found.
                id = ZiskatMaximalniId();
                if (id == 0)
                {
                    return false;
                }
                if (!UlozitNovy(id, polozka, hodnota))
                {
                    return false;
                }
            }

            return true;
        }

        internal int UlozitNovyPantheon(string polozkaNazev, string polozkaHodnota, int recNumber = 0)
        {
            
            // Opens the shared connection if none exists yet. An already verified connection is
            // reused.
            HegPripojeni();

            // Every ServiceGate request in this class runs inside a LogOnScope built from the
            // connection's SGC and LogonInfo, which is disposed at the end of the using block.
            using (LogOnScope scope = new LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo))
            {
                DataRecord dataRecord = new DataRecord();
                // RecordNumber is 0 for a new item, or the number UlozitKonfiguraciRorPantheon got
                // from ExistujePolozkaPantheon for an existing one.
                dataRecord.RecordNumber = recNumber;
                dataRecord.ClassId = 3800225;    //třída   - výchozí třída je společenství
                dataRecord.FolderId = 3800262;   // položka číselníku Konfigurace RORSch
                // The fixed cislo_poradace number, together with the item name and value
                // attributes, makes up the whole record sent to the server.
                dataRecord.Master.SetAttribute("cislo_poradace", 3800260);
                dataRecord.Master.SetAttribute("nazev_polozky", polozkaNazev);
                dataRecord.Master.SetAttribute("hodnota_polozky", polozkaHodnota);              

                InsertUpdateRequest request = new InsertUpdateRequest();
                request.Action = InsertUpdateAction.InsertAlways; // InsertUpdateAction.Insert může být fuj, proto je testován existence zaznamu v kodu
                request.Records.Add(dataRecord);

                try
                {
                    // On success the method returns the record number of the first returned
                    // record. If Records is null, execution falls through to return 0.
                    InsertUpdateResponse response = request.Process(_HegConnection.SGC);
                    if (response.Records != null)
                    {
                        // odpověď je vlastně načtení toho, co bylo zadáno tedy nemusí se to nijak vyčítat.
                        return response.Records[0].RecordNumber;
                    }

                }
                catch (Exception ex)
                {
                        msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při insertu dat ROR do konfigurační tabulky (PNT).");
                        // Any exception ends the whole process with exit code 1 after the message,
                        // so callers never get a failure value from this path.
                        Environment.Exit(1); //- exit code 1 je raději vrácen              
                }				
			}
			// Reached only when the response had no Records collection.
			return 0;
        }

        private bool TestUlozeni()
        {
            // Uses the same shared connection and LogOnScope pattern as UlozitNovyPantheon.
            HegPripojeni();

            using (LogOnScope scope = new LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo))
            {
                DataRecord dataRecord = new DataRecord();

                // Inserts one record of class 3800161 with fixed literal attributes.
                dataRecord.ClassId = 3800161;
                dataRecord.Master.SetAttribute("platnost_od", "2021-01-01");
                dataRecord.Master.SetAttribute("nazev", "to je nazev");
                dataRecord.Master.SetAttribute("kod", 13);
                dataRecord.Master.SetAttribute("stavebni_parcela", "P");
                dataRecord.Master.SetAttribute("zemedelska_kultura", "z");
                dataRecord.Master.SetAttribute("zkratka", "z");

                InsertUpdateRequest request = new InsertUpdateRequest();
                // This uses Insert, not the InsertAlways used in UlozitNovyPantheon.
                request.Action = InsertUpdateAction.Insert;
                request.Records.Add(dataRecord);

                try
                {
                    request.Process(_HegConnection.SGC);
                    // odpověď je vlastně načtení toho, co bylo zadáno tedy nemusí se to nijak vyčítat.

                }
                catch (Exception ex)
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při insertu.");
                    // An exception ends the process with exit code 1 after the message.
                    Environment.Exit(1); //- exit code 1 je raději vrácen
                }

            }

            // Every path that returns gives false; the response is not read.
            return false;
        }

        private bool UlozitNovy(int id, string polozkaNazev, string polozkaHodnota)
        {
            string strQuery = string.Empty;
            // GetInstance returns the connector for the Fenix store, and each query helper below
            // gets it the same way.
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix); //pokud zkouším pantheon tak to legate na dany command nejde :(
            OleDbCommand command = dataConnector.GetNewCommand();
            OleDbCommand command2 = dataConnector.GetNewCommand();
            command.CommandType = CommandType.Text;

            // OleDb binds ? placeholders by position and ignores the names. The Add order must
            // match the column list: id_nastaveni, id_login, id_apl, nazev_polozky,
            // hodnota_polozky.
            command2.Parameters.Add("@idNastaveni", OleDbType.Integer).Value = id;
            // New rows get 0 for both id_login and id_apl.
            command2.Parameters.Add("@idLogin", OleDbType.Integer).Value = 0;
            command2.Parameters.Add("@idApl", OleDbType.Integer).Value = 0;
            command2.Parameters.Add("@nazev_polozky", OleDbType.VarChar).Value = polozkaNazev;
            command2.Parameters.Add("@hodnota_polozky", OleDbType.VarChar).Value = polozkaHodnota;

            // On MicrosoftSql the table is qualified by the connector's DBUser. Every other
            // database type uses the fixed schema fenix.
            if (dataConnector.Database.DatabaseType == Syvafen.Data.SupportedDatabases.MicrosoftSql)
            {
                strQuery = "INSERT INTO " + dataConnector.Database.DBUser + ".sau_uziv_nast (id_nastaveni, id_login, id_apl, nazev_polozky, hodnota_polozky) " +
                           "Values (?, ?, ?, ?, ?)";
            }
            else
            {
                strQuery = "INSERT INTO fenix.sau_uziv_nast (id_nastaveni, id_login, id_apl, nazev_polozky, hodnota_polozky) " +
                           "Values (?, ?, ?, ?, ?)";
            }

            command2.CommandText = strQuery;
            try
            {
                dataConnector.ExecuteNonQuery(command2);
            }
            catch (Exception ex)
            {
                // A failed insert shows a message and returns false, so UlozitKonfiguraciRor
                // stops.
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při insertu dat ROR do tabulky sau_uziv_nast ");
                return false;
            }

            return true;
        }

        private bool Ulozit(string polozkaNazev, string polozkaHodnota)
        {
            string strQuery = string.Empty;
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix); //pokud zkouším pantheon tak to legate na dany command nejde :(
            OleDbCommand command = dataConnector.GetNewCommand();
            OleDbCommand command2 = dataConnector.GetNewCommand();
            command.CommandType = CommandType.Text;

            // The value is added before the name because "SET hodnota_polozky = ?" comes before
            // "WHERE nazev_polozky= ?" and OleDb binds by position.
            command2.Parameters.Add("@hodnota_polozky", OleDbType.VarChar).Value = polozkaHodnota;
            command2.Parameters.Add("@nazev_polozky", OleDbType.VarChar).Value = polozkaNazev;

            if (dataConnector.Database.DatabaseType == Syvafen.Data.SupportedDatabases.MicrosoftSql)
            {
                // The WHERE clause matches on the name alone, so every row with that nazev_polozky
                // gets the value, whatever its id_login or id_apl.
                strQuery = "UPDATE " + dataConnector.Database.DBUser + ".sau_uziv_nast " +
                           "SET hodnota_polozky = ? " +
                           "WHERE nazev_polozky= ?";
            }
            else
            {
                strQuery = "UPDATE fenix.sau_uziv_nast " +
                           "SET hodnota_polozky = ? " +
                           "WHERE nazev_polozky= ?";
            }

            command2.CommandText = strQuery;
            try
            {
                dataConnector.ExecuteNonQuery(command2);
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při změně dat ROR v tabulce sau_uziv_nast ");
                return false;
            }

            return true;
        }

        private static string VybratObrazekZnakuMesta()
        {
            string strResult = string.Empty;
            using (System.Windows.Forms.OpenFileDialog openFileDialog = new System.Windows.Forms.OpenFileDialog())
            {
                // The filter text comes from the project resources. The dialog result is not
                // checked: on cancel FileName stays empty, and the method returns "".
                openFileDialog.Filter = Properties.Resources.OpenConfigurationFileDialogFilterPictures;
                openFileDialog.DefaultExt = "*.jpg; *.png";
                openFileDialog.ShowDialog();
                if (!string.IsNullOrWhiteSpace(openFileDialog.FileName))
                {
                    strResult = openFileDialog.FileName;
                }
            }
            return strResult;
        }

        private static string SqlText(string hodnota)
        {
            // Doubles every single quote so the text can sit inside a '...' literal; null becomes
            // "". For example, O'Neil becomes O''Neil.
            return hodnota == null ? "" : hodnota.Replace("'", "''");
        }

        private int ExistujePolozkaPantheon(string polozkaNazev)
        {
            HegPripojeni();
            using (LogOnScope scope = new LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo))
            {
                try
                {
                    QuerySelectRequest request = new QuerySelectRequest();
                    // The name goes into the query text after SqlText escaping, not as a
                    // parameter.
                    request.SelectCommand = "SELECT cislo_nonsubjektu FROM lcs.ror_konfig WHERE nazev_polozky ='" + SqlText(polozkaNazev) + "'";
                    request.ResultType = QuerySelectResultType.OutputResultSetsOnly;
                    QuerySelectResponse response = request.Process(_HegConnection.SGC);

                    // Returns the first column of the first row, cast to int. With no rows the
                    // loop does not run and the method returns 0, which callers read as "not
                    // found".
                    foreach (DataRow row in response.Table.Rows) //když nemá řádek.
                    {
                        // nemusí se řešit, že existuje víc než jedna položka - nemůže nastat - v db je unikátní položka podle rortype a konfigurace. 
                        return (int)row.ItemArray[0];
                    }
                }

                catch (Exception ex)
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, string.Format("Chyba při testu existence položky {0}", polozkaNazev));
                    // Any exception ends the process with exit code 1 after the message.
                    Environment.Exit(1); //- exit code 1 je raději vrácen
                }
            }
            return 0;
        }

        internal int ExistujePolozkaHodnotaPantheon(string polozkaNazev, string polozkaHodnota)
        {
            // A connection that cannot be verified returns 0, the same value as "no such item".
            if (!HegPripojeni()) return 0;
            using (LogOnScope scope = new LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo))
            {
                try
                {
                    QuerySelectRequest request = new QuerySelectRequest();
                    // A row counts only when both the name and the value match.
                    request.SelectCommand = "SELECT cislo_nonsubjektu FROM lcs.ror_konfig WHERE nazev_polozky ='" + SqlText(polozkaNazev) + "' AND hodnota_polozky = '" + SqlText(polozkaHodnota) + "'";
                    request.ResultType = QuerySelectResultType.OutputResultSetsOnly;
                    QuerySelectResponse response = request.Process(_HegConnection.SGC);

                    foreach (DataRow row in response.Table.Rows) //když nemá řádek.
                    {
                        // nemusí se řešit, že existuje víc než jedna položka - nemůže nastat - v db je unikátní položka podle rortype a konfigurace. 
                        return (int)row.ItemArray[0]; 
                    }
                }

                catch (Exception ex)
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, string.Format("Chyba při testu existence položky {0} a hodnoty {1}", polozkaNazev, polozkaHodnota));
                    Environment.Exit(1); //- exit code 1 je raději vrácen
                }
            }
            return 0;
        }

        private static bool ExistujePolozka(string polozkaNazev)
        {
            // Nullable so that "no row" (null) can be told apart from a found id. Any non-null id,
            // 0 included, counts as existing.
            int? cislo = 0;
            string strQuery = string.Empty;
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix); //pokud zkouším pantheon tak to legate na dany command nejde :(
            OleDbCommand command = dataConnector.GetNewCommand();
            command.CommandType = CommandType.Text;

            command.Parameters.Add("@nazev", OleDbType.VarChar).Value = polozkaNazev;

            if (dataConnector.Database.DatabaseType == Syvafen.Data.SupportedDatabases.MicrosoftSql)
            {
                strQuery = "SELECT id_nastaveni FROM " + dataConnector.Database.DBUser + ".sau_uziv_nast WHERE nazev_polozky = ?";
            }
            else
            {
                strQuery = "SELECT id_nastaveni FROM fenix.sau_uziv_nast WHERE nazev_polozky = ?";
            }

            try
            {
                command.CommandText = strQuery;
                // GetScalar returns the first id_nastaveni. With several rows of the same name,
                // only their presence matters here.
                cislo = dataConnector.GetScalar(command);
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při ověření existence hodnoty v tabulce sau_uziv_nast ");
                // A failed query is reported as "does not exist", which sends UlozitKonfiguraciRor
                // down the insert path.
                return false;
            }

            return (cislo != null) ? true : false;
        }

        private static string VratitPolozkuKonfiguraceSauUzivNast(string polozkaNazev)
        {
            DataTable dataTable;
            string nazev = "";
            string strQuery = string.Empty;
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix); //pokud zkouším pantheon tak to legate na dany command nejde :(
            OleDbCommand command = dataConnector.GetNewCommand();
            command.CommandType = CommandType.Text;

            command.Parameters.Add("@nazev", OleDbType.VarChar).Value = polozkaNazev;

            if (dataConnector.Database.DatabaseType == Syvafen.Data.SupportedDatabases.MicrosoftSql)
            {
                strQuery = "SELECT hodnota_polozky FROM " + dataConnector.Database.DBUser + ".sau_uziv_nast WHERE nazev_polozky = ?";
            }
            else
            {
                strQuery = "SELECT hodnota_polozky FROM fenix.sau_uziv_nast WHERE nazev_polozky = ?";
            }

            try
            {
                command.CommandText = strQuery;
                dataTable = dataConnector.GetData(command);
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "VratitPolozkuKonfiguraceSauUzivNast: Chyba při ověření existence hodnoty v tabulce sau_uziv_nast ");
                // Returns null on a query failure but "" when no row exists. GetCestaSau treats
                // both as an empty path.
                return null;
            }

            if (dataTable.Rows.Count == 0)
            {
                nazev = "";			//nedohledal nastaveni v db fenix tabulky sau_uziv_nast, tzn. nenasstavene
            }
            else
            {
                // Only the first row counts. Convert.ToString turns a DBNull value into "".
                nazev = Convert.ToString(dataTable.Rows[0]["hodnota_polozky"]);
            }

            return nazev;
        }

        internal string VratitPolozkuKonfiguraceRorPantheon(string polozkaNazev)
        {
            string strvysledek="";    

            // No connection is opened here. _HegConnection must already be set, as Fill's "PNT"
            // branch does before calling this.
            using (LogOnScope scope = new LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo))
            {
                try
                {
                    QuerySelectRequest request = new QuerySelectRequest();
                    // TOP 1 together with the break below keeps only one value even if several
                    // rows share the name.
                    request.SelectCommand = "SELECT TOP 1 hodnota_polozky FROM lcs.ror_konfig WHERE nazev_polozky ='" + SqlText(polozkaNazev) +"'";
                    request.ResultType = QuerySelectResultType.OutputResultSetsOnly;
                    QuerySelectResponse response = request.Process(_HegConnection.SGC);
                    foreach (DataRow row in response.Table.Rows) //když nemá řádek.
                    {
                        // DBNull becomes "". Any other value is cast to string, so a non-string
                        // column would throw and reach the exit below.
                        strvysledek = row.ItemArray[0].GetType() == typeof(System.DBNull) ? "" : (string)row.ItemArray[0];
                        break;
                    }
                }

                catch (Exception ex)
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, string.Format("Chyba při načtení hodnoty položky {0} (PNT)", polozkaNazev));
                    // Any exception ends the process with exit code 1 after the message.
                    Environment.Exit(1); //- exit code 1 je raději vrácen
                }
            }

            return strvysledek;
        }

        private static string VratitPolozkuKonfiguraceRorPantheonBR(string polozkaNazev)
        {
            // This string is returned unchanged; the loop below reads nothing from the rows.
            string strvysledek = "<N/A>";

            int lcsClassId = 3800225;  

            using (LogOnScope scope = new LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo))
            {
                try
                {
                    // Browses class 3800225 without code lookups, filtered by nazev_polozky equal
                    // to the given name.
                    BrowseRequest request = new BrowseRequest(lcsClassId, BrowseLookupType.NoCodeLookups);
                    request.Filter = new Filter();
                    request.Filter.Definition = new FilterDefinition(3800225);
                    request.Filter.Definition.AddConditionOnRelation("nazev_polozky", new CompareCondition(CompareOperator.Equal, polozkaNazev));

                    BrowseResponse response = request.Process(_HegConnection.SGC);
                    foreach (DataRow row in response.Data.MainTable.Rows) //když nemá řádek.
                    {
                    }
                }

                catch (Exception ex)
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, string.Format("Chyba při načtení hodnoty položky {0}" , polozkaNazev));
                    // Any exception ends the process with exit code 1 after the message.
                    Environment.Exit(1); //- exit code 1 je raději vrácen
                }
            }

            return strvysledek;
        }

        /// <summary>
        /// Runs the same query as VratitPolozkuKonfiguraceSauUzivNast, with null on failure, "" for
        /// no row and the first row's value otherwise.
        /// </summary>
        private static string VratitPolozkuKonfiguraceRor(string polozkaNazev)
        {
            DataTable dataTable;
            string nazev = string.Empty;
            string strQuery = string.Empty;
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix); //pokud zkouším pantheon tak to legate na dany command nejde :(
            OleDbCommand command = dataConnector.GetNewCommand();
            command.CommandType = CommandType.Text;

            command.Parameters.Add("@nazev", OleDbType.VarChar).Value = polozkaNazev;

            if (dataConnector.Database.DatabaseType == Syvafen.Data.SupportedDatabases.MicrosoftSql)
            {
                strQuery = "SELECT hodnota_polozky FROM " + dataConnector.Database.DBUser + ".sau_uziv_nast WHERE nazev_polozky = ?";
            }
            else
            {
                strQuery = "SELECT hodnota_polozky FROM fenix.sau_uziv_nast WHERE nazev_polozky = ?";
            }

            try
            {
                command.CommandText = strQuery;
                dataTable = dataConnector.GetData(command);
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při ověření existence hodnoty v tabulce sau_uziv_nast ");
                return null;
            }

            if (dataTable.Rows.Count == 0)
            {
                nazev = "";			//nedohledal nastaveni v db fenix tabulky sau_uziv_nast, tzn. nenasstavene
            }
            else
            {
                nazev = Convert.ToString(dataTable.Rows[0]["hodnota_polozky"]);
            }

            return nazev;
        }

        private int ZiskatMaximalniIdPantheon()
        {
            using (LogOnScope scope = new LogOnScope(_HegConnection.SGC, _HegConnection.LogonInfo))
            {
                try
                {
                    QuerySelectRequest request = new QuerySelectRequest();
                    // The next id comes from the value stored under the item ror_id, not from a
                    // MAX over the table.
                    request.SelectCommand = "SELECT hodnota_polozky FROM lcs.ror_konfig WHERE nazev_polozky ='ror_id'";
                    request.ResultType = QuerySelectResultType.OutputResultSetsOnly;
                    QuerySelectResponse response = request.Process(_HegConnection.SGC);
                    foreach (DataRow row in response.Table.Rows) //když nemá řádek.
                    {
                        // Takes the first row's value plus one. For example, a stored 41 gives 42.
                        // With no rows the method returns 0.
                        return (int)row.ItemArray[0] + 1;
                    }

                }
                catch (Exception ex)
                {
                    msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, string.Format("Chyba při získání hodnoty id pro organizaci ROR." ));
                    // Any exception ends the process with exit code 1 after the message.
                    Environment.Exit(1); //- exit code 1 je raději vrácen
                }
            }

            return 0;
        }


        private int ZiskatMaximalniId()
        {
            string strQuery = string.Empty;
            int id = 0;
            DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix); //pokud zkouším pantheon tak to legate na dany command nejde :(
            OleDbCommand command = dataConnector.GetNewCommand();
            command.CommandType = CommandType.Text;

            if (dataConnector.Database.DatabaseType == Syvafen.Data.SupportedDatabases.MicrosoftSql)
            {
                // MAX is taken over the whole table, across all id_login and id_apl values.
                strQuery = "SELECT MAX(id_nastaveni) FROM " + dataConnector.Database.DBUser + ".sau_uziv_nast";
            }
            else
            {
                strQuery = "SELECT MAX(id_nastaveni) FROM fenix.sau_uziv_nast";
            }

            try
            {
                command.CommandText = strQuery;
                // .Value reads the nullable result directly. Any exception here, from the query or
                // from .Value, is caught below and gives 0.
                id = dataConnector.GetScalar(command).Value;
            }
            catch (Exception ex)
            {
                msgBoxWithDetails.ShowError(ex, msgBoxWithDetails.enIconStyle.Chyba, "Chyba při získání hodnoty Id z tabulky sau_uziv_nast");
                return 0;
            }

            // The new id is one more than the current maximum. For example, a maximum of 17 gives
            // 18.
            return id + 1;
        }
      

        private void btnTaskUdajeClick(object sender, RoutedEventArgs e)
        {


            MainWindow p = System.Windows.Application.Current.MainWindow as MainWindow;
            // While the single-tab view is shown, the storage radio buttons, the other-settings
            // tab, and the copy and exit buttons are disabled.
            p.RadUlozisteSamostatne.IsEnabled = p.RadUlozisteSpol.IsEnabled = false;   
            p.TabOstatni.IsEnabled = p.BtnCopy.IsEnabled = p.BtnUkoncit.IsEnabled = false;

            ItemCollection polozky = p.TabConfiguration.Items;
            TabItem owner = new TabItem();
            // Hides every tab except TabSysTaskRor, but only tabs that are currently Visible. Tabs
            // already hidden or collapsed keep their state.
            foreach (TabItem itm in polozky)
            {
                if (itm.Name != "TabSysTaskRor" )
                {
                    //lze takto zviditelnit pouze, pokud predtim nebyly viditelne  (01.09.2020)
                    if (itm.Visibility == System.Windows.Visibility.Visible)
                    {
                        itm.Visibility = System.Windows.Visibility.Hidden;
                    }
                }
                if (itm.Name == "TabSysTaskRor")
                {
                    owner = itm;
                }
            }
            // If no tab has that name, the visibility and selection change goes to the placeholder
            // TabItem, which is not part of the tab control.
            owner.Visibility = System.Windows.Visibility.Visible;
            owner.IsSelected = true;

            // Loads the scheduler view's data once its tab is shown and selected.
            p.ucTaskRorScheduler.ZobrazitUdajeProTaskRorScheduler();
        }


        private void btnOrganizaceClick(object sender, RoutedEventArgs e)
        {

            this.Cursor = System.Windows.Input.Cursors.Wait;
            // If the web service test fails, the method returns before any tab or button changes,
            // and the test has already shown its message.
            if (OtestovatPřipojeníWebSluzba() == false)
            {
                this.Cursor = System.Windows.Input.Cursors.Arrow;
                return;
            }

            MainWindow p = System.Windows.Application.Current.MainWindow as MainWindow;
            ucRorOrganizace uc = p.ucRorOrganizace;
  
            // The organization view gets the same upload address that was just tested.
            uc.PrezentacniServer = this.txtUpload.Text;
            this.Cursor = System.Windows.Input.Cursors.Wait;
            uc.NactiSeznamOrganizaciWsRor(this.txtUpload.Text);
                      
            // The load above sets TestPripojeniWs. If it is false, the tabs stay as they were.
            if (uc.TestPripojeniWs == false)
            {
                this.Cursor = System.Windows.Input.Cursors.Arrow;

                return;
            }
            
            
            
            this.Cursor = System.Windows.Input.Cursors.Arrow;
            
            
            // Disables the same controls and uses the same tab-hiding loop as btnTaskUdajeClick,
            // but keeps TabRorOrganizace visible instead.
            p.RadUlozisteSamostatne.IsEnabled = p.RadUlozisteSpol.IsEnabled = false;   
            p.TabOstatni.IsEnabled = p.BtnCopy.IsEnabled = p.BtnUkoncit.IsEnabled = false;

            ItemCollection polozky = p.TabConfiguration.Items;
            TabItem owner = new TabItem();
            foreach (TabItem itm in polozky)
            {
                if (itm.Name != "TabRorOrganizace")
                {
                    //lze takto zviditelnit pouze, pokud predtim nebyly viditelne  (01.09.2020)
                    if (itm.Visibility == System.Windows.Visibility.Visible)
                    {
                        itm.Visibility = System.Windows.Visibility.Hidden;
                    }
                }
                if (itm.Name == "TabRorOrganizace")
                {
                    owner = itm;
                }
            }
            owner.Visibility = System.Windows.Visibility.Visible;
            owner.IsSelected = true;
            this.Cursor = System.Windows.Input.Cursors.Arrow;
        }


        private bool OtestovatPřipojeníWebSluzba()
        {
            // Appended to every failure message, so the user always sees the address that was
            // tried.
            string zpravaWsAdr = "Ověřte, zda je adresa serveru webové služby správná, zda služba běží a je dostupná." + Environment.NewLine + Environment.NewLine;
            zpravaWsAdr += "Adresa webové služby: " + txtUpload.Text.Trim();

            string info;
            string vnitrniVyjimka;
            string dataVyjimky;

            Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.TestConnection testconnection = new WebSluzbaRor.TestConnection();
            testconnection.USER_NAME = "neco";
            testconnection.USER_PWD = "neco_pwd";

            Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor.ROR ror = new WebSluzbaRor.ROR();

            // An empty address stops with a warning before any URL is built or any call is made.
            if (string.IsNullOrEmpty(txtUpload.Text.Trim()))
            {
                msgBoxWithDetails.ShowInformation("Adresa webové služby (prezentačního serveru) není zadaná.", "", msgBoxWithDetails.enIconStyle.Upozorneni, "Upozornění");
                return false;
            }
            try
            {
                // The service URL is the trimmed address plus "/ROR.php?wsdl". For example, an
                // address ending in /app becomes .../app/ROR.php?wsdl.
                ror.Url = txtUpload.Text.Trim() + "/ROR.php?wsdl";
            }
            catch (Exception er)
            {
                // If setting Url throws, the icon shows the error state and the details include
                // the inner exception and every entry of the exception's Data.
                this.Cursor = System.Windows.Input.Cursors.Arrow;
                ImgConnIco.Source = new BitmapImage(new Uri(@"/Syvafen.IDM.ConfigEditorUtil;component/Images/connection_error.ico", UriKind.Relative));
                ImgConnIco.ToolTip = "Test připojení nebyl úspěšný";

                info = "Test přístupu k webové službě konfigurace ROR nebyl úspěšný (Exception)." + Environment.NewLine;
                vnitrniVyjimka = "InnerException: " + er.InnerException + Environment.NewLine;
                dataVyjimky = "Data: " + er.Data.Count.ToString() + Environment.NewLine;
                foreach (System.Collections.DictionaryEntry item in er.Data)
                {
                    dataVyjimky += item.Key.ToString() + "  " + item.Value + Environment.NewLine;
                }

                dataVyjimky += Environment.NewLine;

                msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, er.Message + Environment.NewLine + vnitrniVyjimka + Environment.NewLine + dataVyjimky + Environment.NewLine + "Volání:" + ror.Url.Trim(), msgBoxWithDetails.enIconStyle.Chyba, "Testu přístupu k webové službě konfigurace ROR");

                return false;
            }

            this.Cursor = System.Windows.Input.Cursors.Wait;
            try
            {
                // One TestConnection call is the whole test. Only an exception counts as failure.
                ror.TestConnection(testconnection);
            }

            catch (System.Net.WebException er)
            {
                // WebException is caught before the general catch, and its message leaves out the
                // Data listing.
                this.Cursor = System.Windows.Input.Cursors.Arrow;
                ImgConnIco.Source = new BitmapImage(new Uri(@"/Syvafen.IDM.ConfigEditorUtil;component/Images/connection_error.ico", UriKind.Relative));
                ImgConnIco.ToolTip = "Test připojení nebyl úspěšný";

                info = "Test přístupu k webové službě konfigurace ROR nebyl úspěšný (WebException)." + Environment.NewLine;
                vnitrniVyjimka = "InnerException: " + er.InnerException + Environment.NewLine;
                msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, er.Message + Environment.NewLine + vnitrniVyjimka + Environment.NewLine + "Volání:" + ror.Url.Trim(), msgBoxWithDetails.enIconStyle.Chyba, "Testu přístupu k webové službě konfigurace ROR");
                return false;
            }

            catch (Exception er)
            {
                this.Cursor = System.Windows.Input.Cursors.Arrow;
                ImgConnIco.Source = new BitmapImage(new Uri(@"/Syvafen.IDM.ConfigEditorUtil;component/Images/connection_error.ico", UriKind.Relative));
                ImgConnIco.ToolTip = "Test připojení nebyl úspěšný";


                info = "Test přístupu k webové službě konfigurace ROR nebyl úspěšný (Exception)." + Environment.NewLine;
                vnitrniVyjimka = "InnerException: " + er.InnerException + Environment.NewLine;
                dataVyjimky = "Data: " + er.Data.Count.ToString() + Environment.NewLine;
                foreach (System.Collections.DictionaryEntry item in er.Data)
                {
                    dataVyjimky += item.Key.ToString() + "  " + item.Value + Environment.NewLine;
                }

                dataVyjimky += Environment.NewLine;

                msgBoxWithDetails.ShowInformation(info + zpravaWsAdr, er.Message + Environment.NewLine + vnitrniVyjimka + Environment.NewLine + dataVyjimky + Environment.NewLine + "Volání:" + ror.Url.Trim(), msgBoxWithDetails.enIconStyle.Chyba, "Testu přístupu k webové službě konfigurace ROR");

                return false;
            }

            // The ok icon is shown only after the call returned without an exception.
            ImgConnIco.Source = new BitmapImage(new Uri(@"/Syvafen.IDM.ConfigEditorUtil;component/Images/connection_ok.ico", UriKind.Relative));
            ImgConnIco.ToolTip = "Připojení úspěšně otestováno";
            this.Cursor = System.Windows.Input.Cursors.Arrow;
            return true;
        }

        private void TestovatPripojeniWsRor()
        {
            // btnOrganizace is enabled only after a successful test and disabled after a failed
            // one.
            btnOrganizace.IsEnabled = OtestovatPřipojeníWebSluzba();
        }


        private void btnTestpripojeniWs_Click(object sender, RoutedEventArgs e)
        {
            // Clicking this button runs the same test as clicking the connection icon.
            TestovatPripojeniWsRor();
        }

        private void ImgConnIcoMouseLeftButtonDown(object sender, MouseButtonEventArgs e)
        {
            TestovatPripojeniWsRor();
        }

        private void btnNapoveda_Click(object sender, RoutedEventArgs e)
        {

            // The help file path is resolved against Environment.CurrentDirectory.
            string HelpFullPath = System.IO.Path.Combine(Environment.CurrentDirectory, "RorScheduler_konfig.chm");
            if (File.Exists(HelpFullPath) == false)
            {
                msgBoxWithDetails.ShowInformation("Nelze nalézt soubor s nápovědou.", "Nelze nalézt soubor s nápovědou ve složce s aplikací." , msgBoxWithDetails.enIconStyle.Chyba, "Zobrazení nápovědy");
                return;
            }

            // A null parent is passed, so the help window is not tied to a particular owner
            // window.
            System.Windows.Forms.Help.ShowHelp(null, HelpFullPath);
        }
              

    }
}

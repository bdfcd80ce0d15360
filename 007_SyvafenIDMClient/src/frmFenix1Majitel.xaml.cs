/*
 * Edits one owner record, its address and its list of text notes in a WPF window built on
 * WindowBase. The constructors keep the passed record as either Fenix1Majitel or
 * Fenix1MajitelZalJmeni, create the toolbar unless the window is read-only, and call Fill. Fill
 * binds the general and address grids and loads the notes by IČO. Save copies the address controls
 * into _fAdresa. It then writes the address with UlozitAdresu, which inserts a new row and links
 * it to the owner or updates the existing row, and finally saves the owner through SaveForm. Notes
 * are edited on a separate detail tab that zmenZobrazeni swaps with the list tabs, and MajitelText
 * persists them.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using System.Windows;
using System.Windows.Controls;
using System.Windows.Controls.Primitives;
using System.Windows.Input;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Data;
using DataException = Syvafen.Core.Exceptions.DataException;
using MajitelText = Syvafen.IDM.Data.Seznamy.MajitelText;

namespace Syvafen.IDM.Client
{
    /// <summary>
    /// Interaction logic for frmFenix1Majitel.xaml
    /// </summary>
    public partial class frmFenix1Majitel : WindowBase
    {
        /// <summary>
        /// Owner being edited. Save and the note handlers dereference it without a null check, but
        /// the constructors assign it only when the passed object is exactly a Fenix1Majitel.
        /// </summary>
        private Fenix1Majitel _fmajitel;
        /// <summary>
        /// Address of the owner. Fill builds it from _fmajitel.AdresaId and NewRecord creates it
        /// empty. Save writes the address controls into it before persisting.
        /// </summary>
        private Fenix1Adresa _fAdresa;
        /// <summary>
        /// Either the passed object itself, or a fresh instance that Fill or NewRecord creates and
        /// filters by the owner's IČO.
        /// </summary>
        private Fenix1MajitelZalJmeni _fmajZalJmeni;
        /// <summary>
        /// Stays null when the window is read-only or the passed object is neither supported type.
        /// zmenZobrazeni checks for null before using it.
        /// </summary>
        private WindowToolBar _windowToolBar;
        private ClassDatabaseIO _dbObject;
        /// <summary>
        /// Read-only mode. When true, the editing controls are disabled and the note add, edit and
        /// delete handlers return at once.
        /// </summary>
        private readonly bool _externiIdm;
        /// <summary>
        /// Note shown on the detail tab. It is set by UpravitText, btnNovy_Click or SmazatZaznam
        /// and read by btnUlozit_Click.
        /// </summary>
        private MajitelText _detailText;


        /// <summary>
        /// This constructor lets the caller open the owner read-only for the external IDM. The
        /// other constructor always opens it editable.
        /// </summary>
        public frmFenix1Majitel(ClassDatabaseIO dbObject, DataGrid dgList, bool externiIdm) : base(dbObject, dgList)
        {
            _externiIdm = externiIdm;
            InitializeComponent();
            txtIco.IsEnabled = false;
            tabTextDetail.Visibility = Visibility.Hidden;

            // The owner's address id is read from the database before Fill, because Fill loads the
            // address row from _fmajitel.AdresaId.
            if (dbObject.GetType() == typeof (Fenix1Majitel))
            {
                _fmajitel = (Fenix1Majitel) dbObject;
                _fmajitel.AdresaId = ZiskatHodnotuAdresaIdmajitele();
            }
            if (dbObject.GetType() == typeof (Fenix1MajitelZalJmeni))
            {
                _fmajZalJmeni = (Fenix1MajitelZalJmeni) dbObject;
            }
            _dbObject = dbObject;

            if (dbObject.GetType() == typeof (Fenix1Majitel))
            {
                if (!_externiIdm)
                {
                    // The third toolbar argument is true only when the record has no parent
                    // object.
                    _windowToolBar = new WindowToolBar(this, grid, (_fmajitel.ParentDbObject == null ? true : false));
                }
            }
            else if (dbObject.GetType() == typeof (Fenix1MajitelZalJmeni))
            {
                if (!_externiIdm)
                {
                    _windowToolBar = new WindowToolBar(this, grid, (_fmajZalJmeni.ParentDbObject == null ? true : false));
                }
            }
            // In read-only mode the save and delete buttons are hidden and every identity and
            // address input is disabled. The toolbar is not created.
            if (_externiIdm)
            {
                btnUlozit.Visibility = btnSmazat.Visibility = Visibility.Hidden;
                grpDPH.IsEnabled = grpOsoba.IsEnabled = txtUlice.IsEnabled = txtCisDom.IsEnabled = cboTypCislaDom.IsEnabled = txtlblCisOr.IsEnabled = txtTypCisOr.IsEnabled = txtCastObce.IsEnabled = txtMestcast.IsEnabled = txtObec.IsEnabled = txtDodPosta.IsEnabled = txtPsc.IsEnabled = txtNazev.IsEnabled = txtIco.IsEnabled = txtDic.IsEnabled = txtDicIco.IsEnabled = txtCelynazev1.IsEnabled = txtCelynazev2.IsEnabled = false;
            }
            // Fill runs last, after the typed fields and the toolbar are set.
            Fill();
        }


        /// <summary>
        /// _externiIdm keeps its default of false, so the toolbar is always created for the two
        /// supported types. AdresaId is not re-read from the database, and txtIco stays enabled.
        /// </summary>
        public frmFenix1Majitel(ClassDatabaseIO dbObject, DataGrid dgList) : base(dbObject, dgList)
        {
            InitializeComponent();
            tabTextDetail.Visibility = Visibility.Hidden;

            if (dbObject.GetType() == typeof (Fenix1Majitel))
            {
                _fmajitel = (Fenix1Majitel) dbObject;
            }
            else if (dbObject.GetType() == typeof (Fenix1MajitelZalJmeni))
            {
                _fmajZalJmeni = (Fenix1MajitelZalJmeni) dbObject;
            }
            _dbObject = dbObject;

            if (dbObject.GetType() == typeof (Fenix1Majitel))
            {
                _windowToolBar = new WindowToolBar(this, grid, (_fmajitel.ParentDbObject == null ? true : false));
            }
            else if (dbObject.GetType() == typeof (Fenix1MajitelZalJmeni))
            {
                _windowToolBar = new WindowToolBar(this, grid, (_fmajZalJmeni.ParentDbObject == null ? true : false));
            }
            Fill();
        }

        public override void Save()
        {
            _fmajitel.DicIco = string.Empty;
            // The DIČ/IČO field is the IČO text left-padded with zeros to eight characters, e.g.
            // "12345" becomes "00012345". Text longer than eight characters gives a negative
            // count, and the string constructor then throws.
            _fmajitel.DicIco = new string('0', (8 - txtIco.Text.Length)) + txtIco.Text;

            string typCis = "";
            // The combo text is compared in lower case. "popisné" maps to "P" and "evidenční" maps
            // to "E". Any other text stores an empty type.
            switch (cboTypCislaDom.Text.ToLower())
            {
                case "popisné":
                    typCis = "P";
                    break;
                case "evidenční":
                    typCis = "E";
                    break;
            }
            _fAdresa.CastObce = txtCastObce.Text.Trim();
            // House number, orientation number and PSČ are parsed only when the text is non-empty
            // and every character is a digit; otherwise they are 0. The digit check runs on the
            // untrimmed text, so "12" gives 12 while "12a" or " 12" gives 0.
            _fAdresa.CisloDomu = (txtCisDom.Text.Trim().Length > 0 && txtCisDom.Text.All(char.IsDigit) ? int.Parse(txtCisDom.Text.Trim()) : 0);
            _fAdresa.CisloOrientacni = (txtlblCisOr.Text.Trim().Length > 0 && txtlblCisOr.Text.All(char.IsDigit) ? int.Parse(txtlblCisOr.Text.Trim()) : 0);
            _fAdresa.DodaciPosta = txtDodPosta.Text.Trim();
            _fAdresa.MestskaCast = txtMestcast.Text.Trim();
            _fAdresa.Obec = txtObec.Text.Trim();
            _fAdresa.PSC = (txtPsc.Text.Trim().Length > 0 && txtPsc.Text.All(char.IsDigit) ? int.Parse(txtPsc.Text.Trim()) : 0);
            _fAdresa.TypCislaDomu = typCis;
            _fAdresa.TyporientacnihoCisla = txtTypCisOr.Text.Trim();
            _fAdresa.Ulice = txtUlice.Text.Trim();

            // UlozitAdresu returns a non-zero id only after inserting a new address. On an update,
            // or when the town is empty, it returns 0 and the owner keeps its current AdresaId.
            int adresaid = UlozitAdresu(_fAdresa, _fmajitel);
            if (adresaid != 0)
            {
                _fmajitel.AdresaId = adresaid;
            }
            // Navigation is re-enabled only when the save succeeds, having been disabled by
            // NewRecord. The edited owner is then replaced by the object the window was opened
            // with.
            if (SaveForm(gridGeneral, _fmajitel))
            {
                _windowToolBar.EnableNavigation(true);
                _fmajitel = (Fenix1Majitel) _dbObject;
            }
        }


        /// <summary>
        /// Chooses what to bind by the exact runtime type of the record passed to the constructor.
        /// Notes are loaded only when an owner is present and the type is one of the two Fenix1
        /// types.
        /// </summary>
        public override void Fill()
        {
            if (_dbObject.GetType() == typeof (Fenix1Majitel))
            {
                FillForm(gridGeneral, _fmajitel);
                // The address row is built from AdresaId, so AdresaId must already be set at this
                // point. The first constructor looks it up before calling Fill.
                _fAdresa = new Fenix1Adresa(_fmajitel.AdresaId);
                FillForm(gridAddress, _fAdresa);
                _fmajZalJmeni = new Fenix1MajitelZalJmeni();
                // Restricts the shares record to the current owner's IČO.
                _fmajZalJmeni.AddToFilter("ico", _fmajitel.Ico.ToString());
            }
            if (_dbObject.GetType() == typeof (Fenix1MajitelZalJmeni))
            {
                _fmajZalJmeni = new Fenix1MajitelZalJmeni();
            }
            if (_dbObject.GetType() == typeof (IdmKzrMajitel))
            {
                FillForm(gridGeneral, _fmajitel);
            }
            if (_fmajitel != null && (_dbObject.GetType() == typeof (Fenix1Majitel) || _dbObject.GetType() == typeof (Fenix1MajitelZalJmeni)))
            {
                refreshTexty();
            }
        }

        /// <summary>
        /// Reloads only the general grid. The address and notes are left as they are.
        /// </summary>
        public override void Refresh()
        {
            RefreshForm(gridGeneral, _fmajitel);
        }


        /// <summary>
        /// Starts a new owner whose parent is the original record. Navigation stays disabled until
        /// Save succeeds, and the notes list is cleared because a new owner has none yet.
        /// </summary>
        public override void NewRecord()
        {
            _fmajitel = new Fenix1Majitel();
            _fmajitel.ParentDbObject = _dbObject;
            _fAdresa = new Fenix1Adresa();
            _fmajZalJmeni = new Fenix1MajitelZalJmeni();
            _windowToolBar.EnableNavigation(false);
            FillForm(gridGeneral, _fmajitel);
            FillForm(gridAddress, _fAdresa);
            _fmajZalJmeni.AddToFilter("ico", _fmajitel.Ico.ToString());
            dgTexty.ItemsSource = null;
        }

        /// <summary>
        /// Until the owner has a primary key, i.e. while it is unsaved, the first full-name line
        /// mirrors the short name as it is typed.
        /// </summary>
        private void txtNazev_TextChanged(object sender, TextChangedEventArgs e)
        {
            if (!_fmajitel.PkSet)
            {
                txtCelynazev1.Text = txtNazev.Text;
            }
        }

        private void btnPridat_Click(object sender, RoutedEventArgs e)
        {
        }


        /// <summary>
        /// Copies the selected note into the detail fields, stamping it with the current owner's
        /// IČO, then switches to the detail tab. Nothing happens when no row is selected.
        /// </summary>
        private void UpravitText()
        {
            if (dgTexty.SelectedItem != null)
            {
                _detailText = (MajitelText) dgTexty.SelectedItem;
                _detailText.ico = _fmajitel.Ico;
                txtRok.Text = _detailText.rok.ToString();
                txtText.Text = _detailText.poznamka.Trim();
                zmenZobrazeni(true);
            }
        }


        private void OnGridRowDoubleClick(object sender, MouseButtonEventArgs e)
        {
            UpravitText();
        }

        /// <summary>
        /// Reloads the notes grid with the owner's notes, looked up by the IČO as text.
        /// </summary>
        private void refreshTexty()
        {
            dgTexty.ItemsSource = Seznamy.DejSeznamTextuMajitele(_fmajitel.Ico.ToString());
        }

        /// <summary>
        /// true shows only the detail tab and hides the toolbar, which prevents record navigation
        /// while a note is open. false restores the general, address and list tabs and the toolbar.
        /// </summary>
        private void zmenZobrazeni(bool detail)
        {
            tabTextDetail.IsSelected = detail;
            tabBusinessList.IsSelected = !detail;
            if (_windowToolBar != null)
            {
                _windowToolBar.Show(!detail);
            }

            tabTextDetail.Visibility = detail ? Visibility.Visible : Visibility.Collapsed;
            tabGeneral.Visibility = detail ? Visibility.Collapsed : Visibility.Visible;
            tabAddress.Visibility = detail ? Visibility.Collapsed : Visibility.Visible;
            tabBusinessList.Visibility = detail ? Visibility.Collapsed : Visibility.Visible;
            // The notes grid follows the visibility of the list tab.
            dgTexty.Visibility = tabBusinessList.Visibility;
        }

        private void btnNovy_Click(object sender, RoutedEventArgs e)
        {
            if (_externiIdm) return;
            // A new note is prefilled with the current year. btnUlozit_Click later decides between
            // insert and update from its majJmeniId.
            _detailText = new MajitelText();
            _detailText.ico = _fmajitel.Ico;
            _detailText.rok = DateTime.Now.Year;
            txtRok.Text = DateTime.Now.Year.ToString();
            txtText.Text = string.Empty;
            zmenZobrazeni(true);
        }

        private void btnZpet_Click(object sender, RoutedEventArgs e)
        {
            zmenZobrazeni(false);
        }

        private void btnUlozit_Click(object sender, RoutedEventArgs e)
        {
            // Both the year and the text are required; a value of only spaces counts as empty.
            if (string.IsNullOrEmpty(txtText.Text.Trim()) || string.IsNullOrEmpty(txtRok.Text.Trim()))
            {
                MessageBox.Show("Hodnotu roku nebo textu poznámky je prázdná.", "Ověření hodnot", MessageBoxButton.OK,
                                MessageBoxImage.Hand);
                return;
            }
            _detailText.ico = _fmajitel.Ico;
            try
            {
                // Any exception, whether from the conversion or from reading Value, is reported as
                // a non-numeric year, and the note stays open.
                _detailText.rok = DAKonverze.ToInt32(txtRok.Text).Value;
            }
            catch (Exception)
            {
                MessageBox.Show("Hodnotu roku není číselná.", "Hodnota roku", MessageBoxButton.OK, MessageBoxImage.Hand);
                return;
            }
            _detailText.poznamka = txtText.Text.Trim();

            string text = string.Empty;
            string caption = string.Empty;
            // A negative majJmeniId marks a note not yet stored, so it is inserted. Any other
            // value updates the existing note.
            if (_detailText.majJmeniId < 0)
            {
                _detailText.UlozitNovy();
                text = "Nový text byl uložen.";
                caption = "Nový text";
            }
            else
            {
                _detailText.Ulozit();
                text = "Změna textu byla uložena.";
                caption = "Změna textu";
            }
            // Only when the save reports success is the list reloaded and the detail tab closed.
            // Otherwise the detail stays open and no message is shown.
            if (_detailText.oK)
            {
                MessageBox.Show(text, caption, MessageBoxButton.OK,
                                MessageBoxImage.Information);
                refreshTexty();
                zmenZobrazeni(false);
            }
        }

        private void SmazatZaznam()
        {
            if (dgTexty.SelectedItem != null)
            {
                // The confirmation dialog defaults to No, and any answer other than Yes aborts.
                if (
                    MessageBox.Show("Smazat vybraný text ?", "Smazání textu", MessageBoxButton.YesNo,
                                    MessageBoxImage.Question, MessageBoxResult.No) == MessageBoxResult.No)
                {
                    return;
                }
                _detailText = (MajitelText) dgTexty.SelectedItem;
                _detailText.ico = _fmajitel.Ico;
                // Deletes the selected note under the current owner's IČO. The list is reloaded
                // only when the delete reports success.
                _detailText.Smazat();

                if (_detailText.oK)
                {
                    MessageBox.Show("Záznam textu byl smazán.", "Smazání textu", MessageBoxButton.OK,
                                    MessageBoxImage.Information);
                    refreshTexty();
                    zmenZobrazeni(false);
                }
            }
        }


        private void btnSmazat_Click(object sender, RoutedEventArgs e)
        {
            // Delete is blocked in read-only mode, even though the button is already hidden.
            if (_externiIdm) return;
            SmazatZaznam();
        }

        private void MenuItem_Click(object sender, RoutedEventArgs e)
        {
        }

        private void mniUpravit_Click(object sender, RoutedEventArgs e)
        {
            // Editing from the context menu is also blocked in read-only mode.
            if (_externiIdm) return;
            UpravitText();
        }

        /// <summary>
        /// Upraví záznam v adrese
        /// </summary>
        /// <param name="fadr"></param>
        /// <param name="majitel"></param>
        /// <returns> Vrací ID nově vložené adresy, jinak 0 </returns>
        public int UlozitAdresu(Fenix1Adresa fadr, Fenix1Majitel majitel)
        {
            // Used in the error message, so it is declared outside the try block.
            string tabName = string.Empty;
            int idadresa = 0;
            // An owner that already has an address id gets an update of that row. Otherwise a new
            // row is inserted and then linked to the owner.
            bool zalohovano = (majitel.AdresaId != 0);

            // With no town entered, nothing is written and 0 is returned.
            if (string.IsNullOrEmpty(txtObec.Text.Trim()))
            {
                return idadresa;
            }

            try
            {
                DataConnector crm = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix1);
                OleDbCommand cmd = crm.GetNewCommand();
                cmd.CommandType = CommandType.Text;

                // On an Oracle provider the table name has no schema; any other provider gets the
                // "fenix." prefix.
                tabName = (cmd.Connection.Provider.ToString().ToLower().IndexOf("oracle") >= 0) ? "kdf_adresa" : "fenix.kdf_adresa";
                if (!zalohovano)
                {
                    // The new id is the current maximum plus one, e.g. a maximum of 41 gives 42,
                    // and an empty table gives 1.
                    idadresa = ZiskatMaximalniHodnotuAdresaId() + 1;
                    // OleDb binds "?" placeholders by position, not by name, so the order of the
                    // Add calls must match the column list of the INSERT.
                    cmd.Parameters.Add("@adresa", OleDbType.Integer).Value = idadresa;
                    cmd.Parameters.Add("@psc", OleDbType.Integer).Value = fadr.PSC;
                    cmd.Parameters.Add("@obec", OleDbType.VarChar).Value = fadr.Obec.Trim();
                    cmd.Parameters.Add("@nazco", OleDbType.VarChar).Value = fadr.CastObce.Trim();
                    cmd.Parameters.Add("@ulice", OleDbType.VarChar).Value = fadr.Ulice.Trim();
                    cmd.Parameters.Add("@cisdom", OleDbType.Integer).Value = fadr.CisloDomu;
                    cmd.Parameters.Add("@znakdc", OleDbType.Char).Value = fadr.TypCislaDomu.Trim();
                    cmd.Parameters.Add("@ciso", OleDbType.Integer).Value = fadr.CisloOrientacni;
                    cmd.Parameters.Add("@porc", OleDbType.Char).Value = fadr.TyporientacnihoCisla.Trim();
                    cmd.Parameters.Add("@nazmescast", OleDbType.VarChar).Value = fadr.MestskaCast.Trim();
                    cmd.Parameters.Add("@dodaci_posta", OleDbType.VarChar).Value = fadr.DodaciPosta.Trim();
                    // Columns the form does not edit are filled with fixed values: empty strings,
                    // address type "A", zero registry ids, null update dates and today's date as
                    // the validity start.
                    cmd.Parameters.Add("@po_box", OleDbType.VarChar).Value = "";
                    cmd.Parameters.Add("@typ_adresy", OleDbType.Char).Value = "A";
                    cmd.Parameters.Add("@cislo_bytu", OleDbType.VarChar).Value = "";
                    cmd.Parameters.Add("@naz_okr", OleDbType.VarChar).Value = "";
                    cmd.Parameters.Add("@prostrednik", OleDbType.VarChar).Value = "";
                    cmd.Parameters.Add("@platnost_od", OleDbType.Date).Value = DateTime.Now;
                    cmd.Parameters.Add("@id_centralni_reg", OleDbType.Integer).Value = 0;
                    cmd.Parameters.Add("@id_lokalni_reg", OleDbType.Integer).Value = 0;
                    cmd.Parameters.Add("@centralni_reg_aktualizace", OleDbType.Date).Value = DBNull.Value;
                    cmd.Parameters.Add("@lokalni_reg_aktualizace", OleDbType.Date).Value = DBNull.Value;
                    cmd.Parameters.Add("@doruc_adr_postovni_prihradka", OleDbType.VarChar).Value = "";
                    cmd.Parameters.Add("@doruc_adr_dodavaci_schranka", OleDbType.VarChar).Value = "";

                    cmd.CommandText = "INSERT INTO " + tabName + " ";
                    cmd.CommandText +=
                        " (adresa,psc,obec,nazco,ulice,cisdom,znakdc,ciso,porc,nazmescast,dodaci_posta,po_box,typ_adresy,cislo_bytu,naz_okr,prostrednik,platnost_od,id_centralni_reg,id_lokalni_reg,centralni_reg_aktualizace,lokalni_reg_aktualizace,doruc_adr_postovni_prihradka,doruc_adr_dodavaci_schranka)";
                    cmd.CommandText +=
                        " VALUES  (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
                }
                else
                {
                    cmd.Parameters.Add("@psc", OleDbType.Integer).Value = fadr.PSC;
                    cmd.Parameters.Add("@obec", OleDbType.VarChar).Value = fadr.Obec.Trim();
                    cmd.Parameters.Add("@nazco", OleDbType.VarChar).Value = fadr.CastObce.Trim();
                    cmd.Parameters.Add("@ulice", OleDbType.VarChar).Value = fadr.Ulice.Trim();
                    cmd.Parameters.Add("@cisdom", OleDbType.Integer).Value = fadr.CisloDomu;
                    cmd.Parameters.Add("@znakdc", OleDbType.Char).Value = fadr.TypCislaDomu.Trim();
                    cmd.Parameters.Add("@ciso", OleDbType.Integer).Value = fadr.CisloOrientacni;
                    cmd.Parameters.Add("@porc", OleDbType.Char).Value = fadr.TyporientacnihoCisla.Trim();
                    cmd.Parameters.Add("@nazmescast", OleDbType.VarChar).Value = fadr.MestskaCast.Trim();
                    cmd.Parameters.Add("@dodaci_posta", OleDbType.VarChar).Value = fadr.DodaciPosta.Trim();
                    // The address id is added last because it binds the WHERE placeholder, which
                    // follows the ten SET placeholders.
                    cmd.Parameters.Add("@adresa", OleDbType.Integer).Value = majitel.AdresaId;

                    cmd.CommandText = "UPDATE " + tabName + "  SET " +
                                      " psc=?, obec=?, nazco=?, ulice=?, cisdom=?, znakdc=?, ciso=?, porc=?, nazmescast=?, dodaci_posta=?" +
                                      " WHERE adresa=?";
                }
                crm.ExecuteNonQuery(cmd);
            }
            catch (Exception e)
            {
                // Any failure while building or running the command is rethrown as DataException
                // naming the table.
                throw new DataException("Chyba při vložení nového záznamu do tabulky " + tabName, e);
            }
            // The owner is linked to the address only after an insert. On an update the link
            // already exists.
            if (!zalohovano)
            {
                UlozitAdresuDoMajitele(idadresa);
            }
            return idadresa;
        }

        /// <summary>
        /// Writes the new address id into the owner row matched by the IČO of _fmajitel. The
        /// parameters are added in the order of the SET and WHERE placeholders.
        /// </summary>
        private void UlozitAdresuDoMajitele(int idAdresa)
        {
            string tabName = string.Empty;
            try
            {
                DataConnector crm = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix1);
                OleDbCommand cmd = crm.GetNewCommand();
                tabName = (cmd.Connection.Provider.ToString().ToLower().IndexOf("oracle") >= 0) ? "majitel" : "fenix.majitel";
                cmd.CommandType = CommandType.Text;
                cmd.Parameters.Add("@idadresa", OleDbType.Integer).Value = idAdresa;
                cmd.Parameters.Add("@ico", OleDbType.Decimal).Value = _fmajitel.Ico;

                cmd.CommandText = "UPDATE " + tabName + " SET adresa=? WHERE ico=?";
                crm.ExecuteNonQuery(cmd);
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při změně dat v tabulce " + tabName, e);
            }
        }

        /// <summary>
        /// Vrací maximální hodnotu ID
        /// </summary>
        /// <returns></returns>
        private int ZiskatMaximalniHodnotuAdresaId()
        {
            // Otevření připojení k serveru
            DataConnector crm = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix1);
            OleDbCommand cmd = crm.GetNewCommand();
            cmd.CommandType = CommandType.Text;

            // Uses the same Oracle-based choice of table name as UlozitAdresu.
            string tabName = (cmd.Connection.Provider.ToString().ToLower().IndexOf("oracle") >= 0) ? "kdf_adresa" : "fenix.kdf_adresa";
            string sql = String.Format("SELECT MAX(adresa) FROM " + tabName);

            try
            {
                cmd.CommandText = sql;
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při získání max. hodnoty ID adresy z tabulky " + tabName, e);
            }
            // A null scalar yields 0. Otherwise the result is unboxed directly to int.
            return (crm.GetScalar(cmd) == null ? 0 : (int) crm.GetScalar(cmd));
        }


        /// <summary>
        /// Vrací hodnotu adresyId z majitele
        /// </summary>
        /// <returns></returns>
        private int ZiskatHodnotuAdresaIdmajitele()
        {
            // Returns 0 without querying when the IČO text is empty.
            if (string.IsNullOrEmpty(_fmajitel.Ico.ToString())) return 0;
            // Otevření připojení k serveru
            DataConnector crm = DataConnector.GetInstance(SQLConfig.enUloziste.Fenix1);
            OleDbCommand cmd = crm.GetNewCommand();
            cmd.CommandType = CommandType.Text;
            string tabName = (cmd.Connection.Provider.ToString().ToLower().IndexOf("oracle") >= 0) ? "majitel" : "fenix.majitel";
            string sql = String.Format("SELECT adresa FROM " + tabName + " WHERE ico = ?");
            // The IČO is bound as trimmed text, while UlozitAdresuDoMajitele binds it as a
            // decimal.
            cmd.Parameters.Add("@ico", OleDbType.VarChar).Value = _fmajitel.Ico.ToString().Trim();
            try
            {
                cmd.CommandText = sql;
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při získání ID adresy z tabulky " + tabName, e);
            }
            // A null scalar, such as when no owner row matches, yields 0, which UlozitAdresu later
            // treats as having no address.
            return (crm.GetScalar(cmd) == null ? 0 : (int)crm.GetScalar(cmd));
        }
    }
}

/*
 * Implements a WPF edit window for a property owner record and its yearly text notes, and also
 * writes the owner's address with raw OleDb SQL. A constructor checks the exact runtime type of
 * the passed object, keeps it in one of two typed fields, builds the toolbar when allowed and
 * calls Fill, which loads the form grids and the notes list. The notes work as a list tab and a
 * detail tab, switched by zmenZobrazeni. UpravitText, btnNovy_Click, btnUlozit_Click and
 * SmazatZaznam share the current note in _detailText. UlozitAdresu inserts or updates an address
 * row, and a new row is then linked to the owner by UlozitAdresuDoMajitele.
 */
using System;

using System.Windows;
using System.Windows.Controls;
using System.Windows.Input;

using Syvafen.IDM.Data;
using Syvafen.Core.Data;

namespace Syvafen.IDM.Client
{
  /// <summary>
  /// vlastník KZR
  /// </summary>
  public partial class frmIdmKzrMajitel : WindowBase
  {
    #region Private fields

    /// <summary>
    /// objekt IdmKzrMajitel
    /// </summary>
    private IdmKzrMajitel _fmajitel = null;
    /// <summary>
    /// F1Adresa
    /// </summary>
    private Fenix1Adresa _fAdresa = null;
    /// <summary>
    /// F1MajitelZalJmeni
    /// </summary>
    private Fenix1MajitelZalJmeni _fmajZalJmeni = null;
    /// <summary>
    /// Toolbar okna
    /// </summary>
    private WindowToolBar _windowToolBar;
    /// <summary>
    /// Databazovy objekt okna
    /// </summary>
    private ClassDatabaseIO _dbObject;
    /// <summary>
    /// externi IDM data
    /// </summary>
    private bool _externiIdm;
    /// <summary>
    /// Vlastník index
    /// </summary>
    private Seznamy.MajitelText _detailText = null;

    #endregion

    #region Konstruktor

    /// <summary>
    /// Konstruktor formuláře
    /// </summary>
    /// <param name="dbObject">databázový objekt</param>
    /// <param name="dgList">jaký dataGrid má aktualizovat</param>
    /// <param name="externiIdm">příznak externích IDM dat</param>
    public frmIdmKzrMajitel(ClassDatabaseIO dbObject, DataGrid dgList, bool externiIdm)
      : base(dbObject,dgList)
    {
      //povinná metoda InitializeComponent
      InitializeComponent();
      // The owner number field is always read-only in this constructor, whatever the external
      // flag.
      txtIco.IsEnabled = false;
      _externiIdm = externiIdm;
      tabTextDetail.Visibility = tabBusinessList.Visibility = tabAddress.Visibility = Visibility.Collapsed;
      tabTextDetail.Visibility = Visibility.Collapsed;

      // The exact GetType comparison means a subclass of either type matches neither branch, so
      // both typed fields stay null and no toolbar is created.
      if (dbObject.GetType() == typeof(IdmKzrMajitel))
        _fmajitel = (IdmKzrMajitel)dbObject;

      if (dbObject.GetType() == typeof(Fenix1MajitelZalJmeni))
        _fmajZalJmeni = (Fenix1MajitelZalJmeni)dbObject;

      // objekt pro který se otevřel formulář
      _dbObject = dbObject;

      if (_fmajitel != null)
      {
        // In external mode no toolbar is created at all, so _windowToolBar stays null.
        if (!_externiIdm)
        {
          _windowToolBar = new WindowToolBar(this, grid, _fmajitel.ParentDbObject == null);          
        }
      }
      else
      {
        if (_fmajZalJmeni != null)      
        {
          if (!_externiIdm)
            _windowToolBar = new WindowToolBar(this, grid, _fmajZalJmeni.ParentDbObject == null);                    
        }
      }

      if (_externiIdm)
      {
        btnUlozit.Visibility = Visibility.Collapsed;
        btnSmazat.Visibility = Visibility.Collapsed;
        // txtNazev.IsEnabled is set to false first, and the following lines copy that false value
        // to the groups and the address fields.
        txtNazev.IsEnabled = txtIco.IsEnabled = txtDic.IsEnabled = txtDicIco.IsEnabled = txtCelynazev1.IsEnabled = txtCelynazev2.IsEnabled = false;
        grpOsoba.IsEnabled = grpDPH.IsEnabled = txtNazev.IsEnabled;
        txtUlice.IsEnabled = txtCisDom.IsEnabled = cboTypCislaDom.IsEnabled = txtlblCisOr.IsEnabled = txtTypCisOr.IsEnabled = txtNazev.IsEnabled;
        txtCastObce.IsEnabled = txtMestcast.IsEnabled = txtObec.IsEnabled = txtDodPosta.IsEnabled = txtPsc.IsEnabled = txtNazev.IsEnabled;

      }

      //načtení obsahu objektu do formuláře
      Fill();
    }
    /// <summary>
    /// Konstruktor formuláře
    /// </summary>
    /// <param name="dbObject">databázový objekt</param>
    /// <param name="dgList">jaký dataGrid má aktualizovat</param>
    public frmIdmKzrMajitel(ClassDatabaseIO dbObject, DataGrid dgList)
      : base(dbObject, dgList)
    {
      //povinná metoda InitializeComponent
      InitializeComponent();
      tabTextDetail.Visibility = Visibility.Collapsed;

      // Unlike the other constructor, this one always creates a toolbar when the object is one of
      // the two types, and it leaves the tabs visible except the text detail.
      if (dbObject.GetType() == typeof(IdmKzrMajitel))
        _fmajitel = (IdmKzrMajitel)dbObject;
      else if (dbObject.GetType() == typeof(Fenix1MajitelZalJmeni))
        _fmajZalJmeni = (Fenix1MajitelZalJmeni)dbObject;


      // objekt pro který se otevřel formulář
      _dbObject = dbObject;

      if (_fmajitel != null)
      {
        _windowToolBar = new WindowToolBar(this, grid, _fmajitel.ParentDbObject == null);
      }
      else
      {
        if (_fmajZalJmeni != null)
          _windowToolBar = new WindowToolBar(this, grid, _fmajZalJmeni.ParentDbObject == null);        
      }
      Fill();
    }
    #endregion

    #region Implementace metod z WindowBase

    /// <summary>
    /// ulozeni zaznamu
    /// </summary>
    public override void Save()
    {
      _fmajitel.DicIco = string.Empty;
      // Pads the typed owner number with leading zeros to eight characters, so "12345" becomes
      // "00012345". Text longer than eight characters gives a negative count, and the String
      // constructor then throws ArgumentOutOfRangeException.
      _fmajitel.DicIco = new String('0', 8 - txtIco.Text.Length) + txtIco.Text;

      if (_fmajitel.Nazev != null)
        _fmajitel.Nazev = _fmajitel.Nazev.Trim();

      // Navigation is turned back on only when SaveForm reports success. This undoes the lock set
      // by NewRecord.
      if (SaveForm(gridGeneral, _fmajitel))
      {
        _windowToolBar.EnableNavigation(true);
        // Points _fmajitel back at the object the window was opened with and reloads the general
        // grid from it, so the new record's instance is dropped after a save.
        _fmajitel = (IdmKzrMajitel)_dbObject;
        FillForm(gridGeneral, _fmajitel);
      }
    }

    /// <summary>
    /// naplneni obsahu z databaze
    /// </summary>
    public override void Fill()
    {
      // Each branch compares the exact runtime type of the object the window was opened for, and
      // only the matching branch runs.
      if (_dbObject.GetType() == typeof(Fenix1Majitel))
      {
        FillForm(gridGeneral, _fmajitel);

        // The address is loaded by the owner's AdresaId into the separate address grid.
        _fAdresa = new Fenix1Adresa(_fmajitel.AdresaId);
        FillForm(gridAddress, _fAdresa);

        _fmajZalJmeni = new Fenix1MajitelZalJmeni();
        // The filter on the owner's ico is prepared, but Fill does not run a query with it.
        _fmajZalJmeni.AddToFilter("ico", _fmajitel.Ico.ToString());
      }

      if (_dbObject.GetType() == typeof(IdmKzrMajitel))
      {
        FillForm(gridGeneral, _fmajitel);
      }

      if (_dbObject.GetType() == typeof(Fenix1MajitelZalJmeni))
      {
        _fmajZalJmeni = new Fenix1MajitelZalJmeni();
      }

      // The notes grid is loaded only for these two types, and the list is looked up by the
      // owner's Ico, so only when the window holds an owner.
      if (_fmajitel != null && (_dbObject.GetType() == typeof(Fenix1Majitel) || _dbObject.GetType() == typeof(Fenix1MajitelZalJmeni)))
      {
        refreshTexty();
      }

    }

    /// <summary>
    /// aktualizace objektu z databaze
    /// </summary>
    public override void Refresh()
    {
      // Only the general grid is refreshed. The address and the notes list are left as they are.
      RefreshForm(gridGeneral, _fmajitel);
    }

    /// <summary>
    /// vytvoreni noveho zaznamu
    /// </summary>
    public override void NewRecord()
    {
      _fmajitel = new IdmKzrMajitel();
      // Links the new owner to the opening object as its parent.
      _fmajitel.ParentDbObject = _dbObject;

      _fAdresa = new Fenix1Adresa();
      _fmajZalJmeni = new Fenix1MajitelZalJmeni();

      // zablokovani Nastroju okna
      _windowToolBar.EnableNavigation(false);

      FillForm(gridGeneral, _fmajitel);
      FillForm(gridAddress, _fAdresa);

      // Builds the ico filter from the new, unsaved owner, so it uses whatever Ico a fresh object
      // starts with.
      _fmajZalJmeni.AddToFilter("ico", _fmajitel.Ico.ToString());

      // A new owner has no notes yet, so the grid is cleared instead of queried.
      dgTexty.ItemsSource = null;

    }

    #endregion

    #region Eventy datagridu

    private void txtNazev_TextChanged(object sender, TextChangedEventArgs e)
    {
      // The full name mirrors the short name only while the record has no primary key. After the
      // first save, edits no longer copy across.
      if (!_fmajitel.PkSet)
        txtCelynazev1.Text = txtNazev.Text;
    }

    private void btnPridat_Click(object sender, RoutedEventArgs e)
    {

    }

    /// <summary>
    /// Does nothing without a selected row. Otherwise the selected note becomes the edited note,
    /// gets the owner's Ico, and its year and trimmed text fill the detail fields.
    /// </summary>
    private void UpravitText()
    {
      if (dgTexty.SelectedItem != null)
      {
        _detailText = (Seznamy.MajitelText)dgTexty.SelectedItem;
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

    private void refreshTexty()
    {
      // Rebinds the notes grid to a freshly fetched list for the owner's Ico as a string. It is
      // the only place the grid is filled from data.
      dgTexty.ItemsSource = Seznamy.DejSeznamTextuMajitele(_fmajitel.Ico.ToString());
    }

    /// <summary>
    /// true shows only the text detail tab and hides the toolbar. false brings back the general,
    /// address and list tabs, the grid and the toolbar.
    /// </summary>
    private void zmenZobrazeni(bool detail)
    {
      tabTextDetail.IsSelected = detail;
      tabBusinessList.IsSelected = !detail;

      _windowToolBar.Show(!detail);

      tabTextDetail.Visibility = detail == false ? System.Windows.Visibility.Collapsed : System.Windows.Visibility.Visible;

      tabGeneral.Visibility = detail ? System.Windows.Visibility.Collapsed : System.Windows.Visibility.Visible;
      tabAddress.Visibility = detail ? System.Windows.Visibility.Collapsed : System.Windows.Visibility.Visible;
      tabBusinessList.Visibility = detail ? System.Windows.Visibility.Collapsed : System.Windows.Visibility.Visible;
      // The grid follows the list tab's visibility, so it hides and shows together with it.
      dgTexty.Visibility = tabBusinessList.Visibility;
    }

    #endregion

    #region Eventy tlačítek

    private void btnNovy_Click(object sender, RoutedEventArgs e)
    {
      // New notes are blocked for external IDM data. The note starts with the owner's Ico and the
      // current year, for example 2024 in both the object and the year box.
      if (_externiIdm) return;

      _detailText = new Seznamy.MajitelText();
      _detailText.ico = _fmajitel.Ico;
      _detailText.rok = DateTime.Now.Year;
      txtRok.Text = DateTime.Now.Year.ToString();
      txtText.Text = String.Empty;
   
      zmenZobrazeni(true);
    }

    private void btnZpet_Click(object sender, RoutedEventArgs e)
    {
      zmenZobrazeni(false);
    }

    private void btnUlozit_Click(object sender, RoutedEventArgs e)
    {
      // Whitespace-only text or year counts as empty and stops the save before any conversion.
      if (string.IsNullOrEmpty(txtText.Text.Trim()) || string.IsNullOrEmpty(txtRok.Text.Trim()))
      {
        MessageBox.Show("Hodnotu roku nebo textu poznámky je prázdná.", "Ověření hodnot", MessageBoxButton.OK, MessageBoxImage.Hand);
        return;
      }
      _detailText.ico = _fmajitel.Ico;

      try
      {
        // Any exception from the conversion is treated as a non-numeric year, shows a message and
        // leaves the detail view open.
        _detailText.rok = (int)DAKonverze.ToInt32(txtRok.Text);
      }
      catch (Exception)
      {
        MessageBox.Show("Hodnotu roku není číselná.", "Hodnota roku", MessageBoxButton.OK, MessageBoxImage.Hand);
        return;
      }

      _detailText.poznamka = txtText.Text.Trim();

      string zprava;
      string nadpis;

      // A negative majJmeniId marks a note that is not yet stored, so it is inserted with
      // UlozitNovy. Any other id updates the existing note with Ulozit.
      if (_detailText.majJmeniId < 0)
      {
        _detailText.UlozitNovy();
        zprava = "Nový text byl uložen.";
        nadpis = "Nový text";
      }
      else
      {
        _detailText.Ulozit();
        zprava = "Změna textu byla uložena.";
        nadpis = "Změna textu";
      }

      // The success message, list reload and return to the list happen only when the note reports
      // oK. Otherwise the detail view stays open with no message.
      if (_detailText.oK)
      {
        MessageBox.Show(zprava, nadpis, MessageBoxButton.OK, MessageBoxImage.Asterisk);
        refreshTexty();
        zmenZobrazeni(false);
      }

    }

    private void SmazatZaznam()
    {
      if (dgTexty.SelectedItem != null)
      {
        // The confirmation defaults to No, so the note is deleted only after an explicit Yes.
        if (MessageBox.Show("Smazat vybraný text ?", "Smazání textu", MessageBoxButton.YesNo, MessageBoxImage.Question,MessageBoxResult.No) == MessageBoxResult.No)
          return;

        _detailText = (Seznamy.MajitelText)dgTexty.SelectedItem;
        _detailText.ico = _fmajitel.Ico;
        // After a successful delete the list is reloaded and the list view is shown. On failure
        // nothing is shown.
        _detailText.Smazat();
        if (_detailText.oK)
        {
          MessageBox.Show("Záznam textu byl smazán.", "Smazání textu", MessageBoxButton.OK, MessageBoxImage.Asterisk);
          refreshTexty();
          zmenZobrazeni(false);
        }
      }
    }

    private void btnSmazat_Click(object sender, RoutedEventArgs e)
    {
      // Deletion is blocked for external IDM data.
      if (_externiIdm) return;

      SmazatZaznam();
    }

    #endregion

    #region MenuItem
    private void MenuItem_Click(object sender, RoutedEventArgs e)
    {

    }

    private void mniUpravit_Click(object sender, RoutedEventArgs e)
    {
      // Editing from the context menu is blocked for external data, but a double-click on a row
      // still opens the editor.
      if (_externiIdm) return;
      UpravitText();      
    }

    #endregion

    public void UlozitAdresu(Fenix1Adresa fadr, Fenix1Majitel majitel)
    {
      string tablename = string.Empty;
      int idMaxAdresa = 0;

      // An AdresaId of 0 means the owner has no address yet, so a new row is inserted. Any other
      // value updates that row.
      bool update = majitel.AdresaId == 0 ? false : true;

      // Without a town the method returns before touching the database, so neither the address nor
      // the owner link is written.
      if (string.IsNullOrEmpty(txtObec.Text.Trim())) return;

      try
      {
        //ziskani objeketu pro pripojeni do databaze
        DataConnector gcn = DataConnector.GetInstance(SQLConfig.enUloziste.FENIX);
        System.Data.OleDb.OleDbCommand cmd = gcn.GetNewCommand();
        cmd.CommandType = System.Data.CommandType.Text;
        //kontrola jakeho providera používám - dle ustanovení nazvu tabulky
        if (cmd.Connection.Provider.ToString().ToLower().IndexOf("oracle") >= 0)
          tablename = "kdf_adresa";
        else
          tablename = "fenix.kdf_adresa";

        if (!update)
        {
          // The new id is the current maximum plus one, read by a separate query, so a maximum of
          // 41 gives 42.
          idMaxAdresa = ZiskatMaximalniHodnotuAdresaId() + 1;
          // OleDb binds the ? placeholders by position, not by name, so the order of these Add
          // calls must match the column list below.
          cmd.Parameters.Add("@adresa", System.Data.OleDb.OleDbType.Integer).Value = idMaxAdresa;
          cmd.Parameters.Add("@psc", System.Data.OleDb.OleDbType.Integer).Value = fadr.PSC;
          cmd.Parameters.Add("@obec", System.Data.OleDb.OleDbType.VarChar).Value = fadr.Obec.Trim();
          cmd.Parameters.Add("@nazco", System.Data.OleDb.OleDbType.VarChar).Value = fadr.CastObce.Trim();
          cmd.Parameters.Add("@ulice", System.Data.OleDb.OleDbType.VarChar).Value = fadr.Ulice.Trim();
          cmd.Parameters.Add("@cisdom", System.Data.OleDb.OleDbType.Integer).Value = fadr.CisloDomu;
          cmd.Parameters.Add("@znakdc", System.Data.OleDb.OleDbType.Char).Value = fadr.TypCislaDomu.Trim();
          cmd.Parameters.Add("@ciso", System.Data.OleDb.OleDbType.Integer).Value = fadr.CisloOrientacni;
          cmd.Parameters.Add("@porc", System.Data.OleDb.OleDbType.Char).Value = fadr.TyporientacnihoCisla.Trim();
          cmd.Parameters.Add("@nazmescast", System.Data.OleDb.OleDbType.VarChar).Value = fadr.MestskaCast.Trim();
          cmd.Parameters.Add("@dodaci_posta", System.Data.OleDb.OleDbType.VarChar).Value = fadr.DodaciPosta.Trim();
          // Fields the form does not edit are given fixed values: empty strings, address type "A",
          // validity from now, zero registry ids and null registry dates.
          cmd.Parameters.Add("@po_box", System.Data.OleDb.OleDbType.VarChar).Value = "";
          cmd.Parameters.Add("@typ_adresy", System.Data.OleDb.OleDbType.Char).Value = "A";
          cmd.Parameters.Add("@cislo_bytu", System.Data.OleDb.OleDbType.VarChar).Value = "";
          cmd.Parameters.Add("@naz_okr", System.Data.OleDb.OleDbType.VarChar).Value = "";
          cmd.Parameters.Add("@prostrednik", System.Data.OleDb.OleDbType.VarChar).Value = "";
          cmd.Parameters.Add("@platnost_od", System.Data.OleDb.OleDbType.Date).Value = DateTime.Now;
          cmd.Parameters.Add("@id_centralni_reg", System.Data.OleDb.OleDbType.Integer).Value = 0;
          cmd.Parameters.Add("@id_lokalni_reg", System.Data.OleDb.OleDbType.Integer).Value = 0;
          cmd.Parameters.Add("@centralni_reg_aktualizace", System.Data.OleDb.OleDbType.Date).Value = DBNull.Value;
          cmd.Parameters.Add("@lokalni_reg_aktualizace", System.Data.OleDb.OleDbType.Date).Value = DBNull.Value;
          cmd.Parameters.Add("@doruc_adr_postovni_prihradka", System.Data.OleDb.OleDbType.VarChar).Value = "";
          cmd.Parameters.Add("@doruc_adr_dodavaci_schranka", System.Data.OleDb.OleDbType.VarChar).Value = "";


          //tvorba SQL textu
          cmd.CommandText = "INSERT INTO " + tablename + " ";
          cmd.CommandText += " (adresa,psc,obec,nazco,ulice,cisdom,znakdc,ciso,porc,nazmescast,dodaci_posta,po_box,typ_adresy,cislo_bytu,naz_okr,prostrednik,platnost_od,id_centralni_reg,id_lokalni_reg,centralni_reg_aktualizace,lokalni_reg_aktualizace,doruc_adr_postovni_prihradka,doruc_adr_dodavaci_schranka)";
          cmd.CommandText += " VALUES  (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";

        }
        else
        {
          cmd.Parameters.Add("@psc", System.Data.OleDb.OleDbType.Integer).Value = fadr.PSC;
          cmd.Parameters.Add("@obec", System.Data.OleDb.OleDbType.VarChar).Value = fadr.Obec.Trim();
          cmd.Parameters.Add("@nazco", System.Data.OleDb.OleDbType.VarChar).Value = fadr.CastObce.Trim();
          cmd.Parameters.Add("@ulice", System.Data.OleDb.OleDbType.VarChar).Value = fadr.Ulice.Trim();
          cmd.Parameters.Add("@cisdom", System.Data.OleDb.OleDbType.Integer).Value = fadr.CisloDomu;
          cmd.Parameters.Add("@znakdc", System.Data.OleDb.OleDbType.Char).Value = fadr.TypCislaDomu.Trim();
          cmd.Parameters.Add("@ciso", System.Data.OleDb.OleDbType.Integer).Value = fadr.CisloOrientacni;
          cmd.Parameters.Add("@porc", System.Data.OleDb.OleDbType.Char).Value = fadr.TyporientacnihoCisla.Trim();
          cmd.Parameters.Add("@nazmescast", System.Data.OleDb.OleDbType.VarChar).Value = fadr.MestskaCast.Trim();
          cmd.Parameters.Add("@dodaci_posta", System.Data.OleDb.OleDbType.VarChar).Value = fadr.DodaciPosta.Trim();
          // The address id is added last because it fills the final placeholder in WHERE adresa=?.
          cmd.Parameters.Add("@adresa", System.Data.OleDb.OleDbType.Integer).Value = majitel.AdresaId;

          //tvorba SQL textu
          cmd.CommandText = "UPDATE " + tablename +
            "  SET  psc=?, obec=?, nazco=?, ulice=?, cisdom=?, znakdc=?, ciso=?, porc=?, nazmescast=?, dodaci_posta=? WHERE adresa=?";

        }
        // Any failure in building or running the command is rethrown as DataException naming the
        // table, with the original as inner exception.
        gcn.ExecuteNonQuery(cmd);
      }
      catch(Exception ex)
      {
        throw new Syvafen.Core.Exceptions.DataException("Chyba při vložení nového záznamu do tabulky " + tablename, ex);
      } 
      // update do tabulky majitel
      if (!update)
      {
        // Only a newly inserted address has to be linked to the owner. On update the owner already
        // points to the row.
        UlozitAdresuDoMajitele(idMaxAdresa);
      }
    }

    /// <summary>
    /// Sets the owner's address column to the given id. The row is matched by _fmajitel's Ico, not
    /// by the owner passed to UlozitAdresu.
    /// </summary>
    private void UlozitAdresuDoMajitele(int idAdresa)
    {
      string tablename = string.Empty;
      try
      {
        //ziskani objeketu pro pripojeni do databaze
        DataConnector gcn = DataConnector.GetInstance(SQLConfig.enUloziste.FENIX);
        System.Data.OleDb.OleDbCommand cmd = gcn.GetNewCommand();
        //kontrola jakeho providera používám - dle ustanovení nazvu tabulky
        if (cmd.Connection.Provider.ToString().ToLower().IndexOf("oracle") >= 0)
          tablename = "majitel";
        else
          tablename = "fenix.majitel";

        cmd.CommandType = System.Data.CommandType.Text;
        cmd.Parameters.Add("@idadresa", System.Data.OleDb.OleDbType.Integer).Value = idAdresa;
        // The owner number is sent as Decimal, while the address id is Integer.
        cmd.Parameters.Add("@ico", System.Data.OleDb.OleDbType.Decimal).Value = _fmajitel.Ico;

        cmd.CommandText = "UPDATE " + tablename + " SET adresa=? WHERE ico=?";

        gcn.ExecuteNonQuery(cmd);
      }
      catch (Exception ex)
      {
        throw new Syvafen.Core.Exceptions.DataException("Chyba při změně dat v tabulce " + tablename, ex);
      }
    }

    private int ZiskatMaximalniHodnotuAdresaId()
    {
      DataConnector gcn = DataConnector.GetInstance(SQLConfig.enUloziste.FENIX);
      System.Data.OleDb.OleDbCommand cmd = gcn.GetNewCommand();
      cmd.CommandType = System.Data.CommandType.Text;
      string tablename;

      // Chooses the same provider-dependent table name as UlozitAdresu, so both read and write the
      // same table.
      if (cmd.Connection.Provider.ToString().ToLower().IndexOf("oracle") >= 0)
        tablename = "kdf_adresa";
      else
        tablename = "fenix.kdf_adresa";


      string sqlMax = "SELECT MAX(adresa) FROM " + tablename;

      // The try covers only the assignment of the SQL text. Errors from running the query are not
      // wrapped.
      try
      {
        cmd.CommandText = sqlMax;
      }
      catch (Exception ex)
      {
        throw new Syvafen.Core.Exceptions.DataException("Chyba při získání max. hodnoty ID adresy z tabulky " + tablename, ex);
      }
      // GetScalar is called twice, once for the null check and once for the value. When it returns
      // null, 0 is returned, so the caller's next id becomes 1.
      if (gcn.GetScalar(cmd) != null)
        return gcn.GetScalar(cmd).Value;
      else
        return 0;
    }

  }
}

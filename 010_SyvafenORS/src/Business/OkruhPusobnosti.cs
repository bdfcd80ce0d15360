/*
 * Maps one row of idm_ors_okruh_pusobnosti, linked to an OrganizacniJednotka by id, to an object
 * that can be loaded by id, edited, saved with INSERT or UPDATE, invalidated or deleted. Loading
 * assigns the columns through the setters before _prvotniNaplneni is set, so only later edits of
 * Popis, the dates and the reasons queue AuditLog entries. Ulozit requires permission 302; it
 * inserts and writes a creation entry when _IdOkruhPusobnosti still holds Defaults.DefaultInt, and
 * otherwise updates the row and writes the queued entries. The unit name is cached once at load
 * for display, while the OrganizacniJednotka property builds the unit object on demand.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Data.OleDb;
using Syvafen.Core;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Business;
using Syvafen.ORS.Properties;
using Data = Syvafen.Core.Data;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.ORS.Business
{
    public class OkruhPusobnosti
    {
        #region Vnitrni promenne

        /// <summary>
        /// Defaults.DefaultInt marks a record that is not yet stored; Ulozit and Smazat branch on
        /// it.
        /// </summary>
        internal int _IdOkruhPusobnosti = Defaults.DefaultInt;
        private bool _prvotniNaplneni = false;
        /// <summary>
        /// A plain int, not nullable: a NULL column loads as 0, and 0 is also what an object built
        /// with the empty constructor holds.
        /// </summary>
        private int _idOrganizacniJednotka;
        private OrganizacniJednotka _organizacniJednotka;
        private string _popis;
        private DateTime? _platnostOd;
        private string _duvodOd;
        private DateTime? _platnostDo;
        private string _duvodDo;
        /// <summary>
        /// Filled only by the id constructor; it stays null when the unit id is 0 or no row was
        /// found, and it is not updated when IdOrganizacniJednotka changes.
        /// </summary>
        private string _nazevOrganizacniJednotky;
        /// <summary>
        /// Filled by the setters after the load, then written and cleared by the update branch of
        /// Ulozit.
        /// </summary>
        private List<AuditLog> _auditChanges = new List<AuditLog>();

        #endregion Vnitrni promenne

        #region Konstruktory

        /// <summary>
        ///  Konstruktor načte data ze záznamu
        /// </summary>
        /// <param name="id">Parametr Id z databáze</param>
        public OkruhPusobnosti(int id)
        {
            try
            {
                DataConnector da = DataConnector.GetInstance();
                OleDbCommand oCmd = da.GetNewCommand();
                oCmd.CommandType = CommandType.Text;
                oCmd.Parameters.Add("@idOkruhPusobnosti", OleDbType.Integer).Value = id;
                oCmd.CommandText = "SELECT * from idm_ors_okruh_pusobnosti WHERE id_okruh_pusobnosti=?";
                DataTable dtItems = da.GetData(oCmd);

                // With no row or several rows the defaults stay in place, so Ulozit on such an
                // object inserts a new record.
                if (dtItems.Rows.Count == 1)
                {
                    _IdOkruhPusobnosti = id;
                    IdOrganizacniJednotka = DAKonverze.ToInt32(dtItems.Rows[0]["id_organizacni_jednotka"]) ?? 0;
                    Popis = DAKonverze.ToString(dtItems.Rows[0]["popis"]);
                    // Cleared first so that a unit id of 0 leaves no name; with Popis "Sklad",
                    // PopisNazevOrgJednotka then yields "Sklad - ".
                    _nazevOrganizacniJednotky = null;
                    if (IdOrganizacniJednotka != 0)
                    {
                        var org = new OrganizacniJednotka(IdOrganizacniJednotka);
                        _nazevOrganizacniJednotky = org.Nazev;
                    }
                    PlatnostOd = DAKonverze.ToDateTime(dtItems.Rows[0]["platnost_od"]) ?? Defaults.DefaultDatetime;
                    PlatnostDo = DAKonverze.ToDateTime(dtItems.Rows[0]["platnost_do"]) ?? Defaults.DefaultDatetime;
                    DuvodOd = DAKonverze.ToString(dtItems.Rows[0]["duvod_od"]);
                    DuvodDo = DAKonverze.ToString(dtItems.Rows[0]["duvod_do"]);

                    // This must follow the assignments above, otherwise loading would queue audit
                    // entries, and the date setters would read .Value of a still-null old date.
                    _prvotniNaplneni = true;

                }
            }
            catch (Exception exc)
            {
                throw new DataException("Chyba při výběru dat z tabulky okruhů působností", exc);
            }
        }

        public OkruhPusobnosti()
        {

        }

        #endregion Konstruktory

        #region Properties

        public Int32 IdOkruhPusobnosti
        {
            get { return this._IdOkruhPusobnosti; }
        }

        public Int32 IdOrganizacniJednotka
        {
            get
            {
                return _idOrganizacniJednotka;
            }
            set
            {
                // Only the id is stored: no audit entry is queued, and the cached name is not
                // changed.
                if (_idOrganizacniJednotka != value)
                {
                    _idOrganizacniJednotka = value;
                }
            }
        }

        public OrganizacniJednotka OrganizacniJednotka
        {
            get
            {
                // There is no check for id 0, so a unit object is constructed for 0 as well.
                if (_organizacniJednotka == null)
                {
                    _organizacniJednotka = new OrganizacniJednotka(IdOrganizacniJednotka);
                }

                // Worked example: a cached unit 3 with IdOrganizacniJednotka then set to 8 is
                // replaced by unit 8 on this read.
                if (_organizacniJednotka.IdOrgJednotka != IdOrganizacniJednotka)
                {
                    _organizacniJednotka = new OrganizacniJednotka(IdOrganizacniJednotka);
                }

                return _organizacniJednotka;
            }
        }

        public String Popis
        {
            get
            {


                return this._popis;
            }
            set
            {
                if (_popis != value)
                {
                    if (_prvotniNaplneni == true)
                    {
                        _auditChanges.Add(new AuditLog(_IdOkruhPusobnosti, Syvafen.Core.Data.enTrida.OKRUHY_PUSOBNOSTI, Resources.DetailPopis, _popis, value));
                    }
                    _popis = value;
                }
            }
        }

        public DateTime? PlatnostOd
        {
            get
            {


                return _platnostOd;
            }
            set
            {
                DataConnector dc = DataConnector.GetInstance();
                // A null assignment becomes the server's current date, so after the first
                // assignment the field never holds null.
                var datum = value ?? dc.getServerDate();

                if (_platnostOd != datum)
                {
                    if (_prvotniNaplneni == true)
                    {
                        // .Value is reached only after the load has stored a non-null date, which
                        // the setter above guarantees.
                        _auditChanges.Add(new AuditLog(_IdOkruhPusobnosti, Syvafen.Core.Data.enTrida.OKRUHY_PUSOBNOSTI, Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), datum.ToShortDateString()));
                    }
                    _platnostOd = datum;
                }
            }
        }

        public String DuvodOd
        {
            get
            {


                return _duvodOd;
            }
            set
            {
                if (_duvodOd != value)
                {
                    if (_prvotniNaplneni == true)
                    {
                        _auditChanges.Add(new AuditLog(_IdOkruhPusobnosti, Syvafen.Core.Data.enTrida.OKRUHY_PUSOBNOSTI, Resources.DetailDuvodOd, _duvodOd, value));
                    }
                    _duvodOd = value;
                }
            }
        }

        public DateTime? PlatnostDo
        {
            get
            {


                return _platnostDo;
            }
            set
            {
                // Here null becomes Defaults.DefaultDatetime rather than the server date; the
                // field likewise never holds null after its first assignment.
                var datum = value ?? Defaults.DefaultDatetime;

                if (_platnostDo != datum)
                {
                    if (_prvotniNaplneni == true)
                    {
                        _auditChanges.Add(new AuditLog(_IdOkruhPusobnosti, Syvafen.Core.Data.enTrida.OKRUHY_PUSOBNOSTI, Resources.DetailPlatnostDo, _platnostDo.Value.ToShortDateString(), datum.ToShortDateString()));
                    }
                    _platnostDo = datum;
                }
            }
        }

        public String DuvodDo
        {
            get
            {


                return _duvodDo;
            }
            set
            {
                if (_duvodDo != value)
                {
                    if (_prvotniNaplneni == true)
                    {
                        _auditChanges.Add(new AuditLog(_IdOkruhPusobnosti, Syvafen.Core.Data.enTrida.OKRUHY_PUSOBNOSTI, Resources.DetailDuvodDo, _duvodDo, value));
                    }
                    _duvodDo = value;
                }
            }
        }

        /// <summary>
        /// Valid when the server's current date and time lie between PlatnostOd and PlatnostDo
        /// inclusive, the whole day of PlatnostDo counting.
        /// </summary>
        public bool JeAktualnePlatny
        {
            get
            {
                DateTime dtn = DataConnector.GetInstance().getServerDateTime();
                if (PlatnostOd <= dtn && PlatnostDo >= dtn.Date)
                {
                    return true;
                }
                else
                {
                    return false;
                }
            }
        }

        public string NazevOrganizacniJednotky
        {
            get
            {
                return _nazevOrganizacniJednotky;
            }
        }

        /// <summary>
        /// Zkombinuje popis, název organizační jednotky pro zobrazeni v comboboxu apod.
        /// </summary>
        public string PopisNazevOrgJednotka
        {
            get
            {
                // Uses the name cached at load, so it needs no unit lookup, unlike ToString, which
                // goes through the OrganizacniJednotka property.
                return String.Format("{0} - {1}", Popis, NazevOrganizacniJednotky);
            }
        }

        #endregion Properties

        #region Metody

        /// <summary>
        /// Metoda nastaví PlatnostDo na včerejší datum a záznam uloží
        /// </summary>
        public void Zneplatnit()
        {
            DataConnector dc = DataConnector.GetInstance();
            // With server date D, PlatnostDo becomes D minus one day, which fails the PlatnostDo
            // >= today's date check in JeAktualnePlatny; the queued audit entry is written by the
            // update in Ulozit.
            PlatnostDo = dc.getServerDate().AddDays(-1);
            Ulozit();
        }

        /// <summary>
        /// Metoda ukládající data do tabulky <okruh> v databázi
        /// </summary>
        public void Ulozit()
        {
            try
            {
                // kontrola oprávnění
                if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(302))
                {
                    // This is caught by the catch below and rethrown wrapped in a second
                    // DataException.
                    throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                }

                DataConnector da = DataConnector.GetInstance();
                OleDbCommand oCmd = da.GetNewCommand();

                oCmd.CommandType = CommandType.Text;
                // The order matches the ? marks in both the INSERT and the UPDATE. The strings are
                // swapped to DBNull inline, while the dates get no substitution because their
                // setters never store null once assigned.
                oCmd.Parameters.Add("@idOrgJednotka", OleDbType.Integer).Value = IdOrganizacniJednotka;
                oCmd.Parameters.Add("@popis", OleDbType.VarChar).Value = (object)Popis ?? DBNull.Value;
                oCmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = PlatnostOd;
                oCmd.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = (object)DuvodOd ?? DBNull.Value;
                oCmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = PlatnostDo;
                oCmd.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = (object)DuvodDo ?? DBNull.Value;

                // jedná se o nové okruhy působností
                if (_IdOkruhPusobnosti == Defaults.DefaultInt)
                {
                    oCmd.CommandText = "INSERT INTO idm_ors_okruh_pusobnosti (id_organizacni_jednotka, popis, platnost_od,  duvod_od,  platnost_do,  duvod_do) Values (?, ?, ?, ?, ?, ?)";
                    // The returned identity sends later saves to the UPDATE branch and gives the
                    // creation entry its record id, which is why that entry is written only after
                    // the insert.
                    _IdOkruhPusobnosti = da.GetIdentity(oCmd);
                    // The creation entry is written at once, not queued; queued entries are not
                    // written on this path.
                    AuditLog alNovy = new AuditLog(_IdOkruhPusobnosti, Syvafen.Core.Data.enTrida.OKRUHY_PUSOBNOSTI, "Založení záznamu", "-", "-");
                    alNovy.Ulozit();
                }
                // modifikace stávajích okruhů působností
                else
                {
                    // Appended last so it binds to the final ? in the WHERE clause.
                    oCmd.Parameters.Add("@OkruhPusobnostiId", OleDbType.Integer).Value = _IdOkruhPusobnosti;
                    oCmd.CommandText = "UPDATE idm_ors_okruh_pusobnosti SET  id_organizacni_jednotka=?, popis=?, platnost_od=?, duvod_od=?, platnost_do=?, duvod_do=?  WHERE id_okruh_pusobnosti=?";
                    da.ExecuteNonQuery(oCmd);

                    // The queued list is cleared after saving, so a repeated save writes only new
                    // entries.
                    foreach (var log in _auditChanges)
                    {
                        log.Ulozit();
                    }
                    _auditChanges.Clear();
                }
            }
            catch (Exception exc)
            {
                throw new DataException("Chyba při ukládání dat do tabulky okruhů působnosti ", exc);
            }
        }

        /// <summary>
        /// Metoda mažící záznam z tabulky <idm_ors_okruh_pusobnosti> v databázi
        /// tato metoda se používá, pokud neexistuje žádná schválená
        /// vazba na tento záznam
        /// </summary>
        public void Smazat()
        {
            // An unsaved record is ignored without error; _IdOkruhPusobnosti keeps its value after
            // the delete.
            if (_IdOkruhPusobnosti != Defaults.DefaultInt)
            {
                try
                {
                    if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(302))
                    {
                        throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                    }

                    DataConnector da = DataConnector.GetInstance();
                    OleDbCommand oCmd = da.GetNewCommand();
                    oCmd.CommandType = CommandType.Text;
                    oCmd.Parameters.Add("@OkruhPusobnostiId", OleDbType.Integer).Value = _IdOkruhPusobnosti;
                    oCmd.CommandText = "DELETE FROM idm_ors_okruh_pusobnosti WHERE id_okruh_pusobnosti=?";
                    da.ExecuteNonQuery(oCmd);
                }
                catch (Exception exc)
                {
                    throw new DataException("Chyba při mazání dat tabulky okruhů působnosti", exc);
                }
            }
        }

        /// <summary>
        /// Vrací popis - nazev organizační jednotky
        /// </summary>
        /// <returns></returns>
        public override string ToString()
        {
            // Goes through OrganizacniJednotka, which builds a unit object when none is cached or
            // the id has changed; after IdOrganizacniJednotka changes, this string can therefore
            // differ from PopisNazevOrgJednotka, which uses the name cached at load.
            return String.Format("{0} - {1}", Popis, OrganizacniJednotka.Nazev);
        }

        #endregion Metody

    }
}

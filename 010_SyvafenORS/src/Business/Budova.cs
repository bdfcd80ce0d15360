/*
 * Represents one building row of table idm_ors_budova. The id constructor loads the row through
 * DataConnector and fills the properties through their setters, Ulozit inserts or updates the row,
 * and Smazat deletes it. Loading runs with _prvotniNaplneni false, so the setters change fields
 * without auditing. After a successful load the flag is set, and each later change to an audited
 * property queues an AuditLog holding the old and new value in _auditChanges. Ulozit writes the
 * queued entries only after an UPDATE and then empties the list. _IdBudova holding
 * Defaults.DefaultInt marks a building not yet stored, which decides between INSERT and UPDATE.
 */
#region

using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.ORS.Properties;
using DataException = Syvafen.Core.Exceptions.DataException;

#endregion

namespace Syvafen.ORS.Business
{
    /// <summary>
    ///     Třída Budova. Slouží pro administraci budov v ISMDŘ
    /// </summary>
    public class Budova
    {
        /// <summary>
        /// Set to true only at the end of a successful load in the id constructor. While it is
        /// false, setters assign without adding audit entries, so neither loading nor building a
        /// new object is audited.
        /// </summary>
        private bool _prvotniNaplneni;
        private Areal _areal;
        private int? _idAreal;
        private int? _idAdresa;
        private string _nazev;
        private string _oznaceni;
        private string _popis;
        private decimal? _plocha;
        private decimal? _objem;
        private string _textAdresa;
        private string _textArealNazev;
        private DateTime? _platnostOd;
        private string _duvodOd;
        private DateTime? _platnostDo;
        private string _duvodDo;

        /// <summary>
        ///     ID budovy.
        /// </summary>
        public int IdBudova
        {
            get { return _IdBudova; }
        }

        /// <summary>
        ///     ID Organizační Složky Státu
        /// </summary>
        public int IdOvm { get; set; }

        /// <summary>
        ///     ID areálu, ve kterém se nacházi budova
        /// </summary>
        public int? IdAreal
        {
            // Unlike the descriptive properties, changes to the area id are not queued in the
            // audit list; the same holds for IdAdresa.
            set
            {
                if (_idAreal != value)
                {
                    _idAreal = value;
                }

            }
            get { return _idAreal; }
        }

        public Areal Areal
        {
            // Lazily creates and caches the Areal for IdAreal. A new Areal is loaded when IdAreal
            // no longer matches the cached object's id, and null is returned when no area is
            // assigned.
            get
            {
                if (IdAreal == null)
                    return null;

                if (_areal == null || _areal._IdAreal != IdAreal)
                    _areal = new Areal((int) IdAreal);

                return _areal;
            }
        }

        /// <summary>
        ///     ID adresy budovy
        /// </summary>
        public int? IdAdresa
        {
            set
            {
                if (_idAdresa != value)
                {
                    _idAdresa = value;
                }

            }
            get { return _idAdresa; }
        }


        /// <summary>
        ///     Název budovy
        /// </summary>
        public string Nazev
        {
            set
            {
                // Pattern shared by the audited setters: equal values are ignored, and once
                // loading is finished the old and new value are queued as an AuditLog under the
                // resource label before the field changes.
                if (_nazev != value)
                {
                    if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_IdBudova, enTrida.Budova,  Resources.DetailNazev, _nazev, value));
                    _nazev = value;
                }
            }
            get { return _nazev; }
        }

        /// <summary>
        ///     Grafické označeni budovy
        /// </summary>
        public string Oznaceni
        {
            set
            {
                if (_oznaceni != value)
                {
                    if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_IdBudova, enTrida.Budova, Resources.DetailOznaceni, _oznaceni, value));
                    _oznaceni = value;
                }
            }
            get { return _oznaceni; }
        }

        /// <summary>
        ///     Popis budovy
        /// </summary>
        public string Popis
        {
            set
            {
                if (_popis != value)
                {
                    if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_IdBudova, enTrida.Budova, Resources.DetailPopis, _popis, value));

                    _popis = value;
                }
            }
            get { return _popis; }
        }

        /// <summary>
        ///     Zastavěná plocha budovy (v m²)
        /// </summary>
        public decimal? Plocha
        {
            set
            {
                if (_plocha != value)
                {
                    if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_IdBudova, enTrida.Budova, Resources.DetailPlocha, Convert.ToString(_plocha), Convert.ToString(value)));
                    _plocha = value;
                }
            }
            get { return _plocha; }
        }

        /// <summary>
        ///     Objem budovy (v m³)
        /// </summary>
        public decimal? Objem
        {
            set
            {
                if (_objem != value)
                {
                    if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_IdBudova, enTrida.Budova, Resources.DetailObjem, Convert.ToString(_objem), Convert.ToString(value)));
                    _objem = value;
                }
            }
            get { return _objem; }
        }

        /// <summary>
        ///     Datum od kdy je budova platná
        /// </summary>
        public DateTime? PlatnostOd
        {
            set
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                var datum = value;
                
                // A null value is replaced with the server date, so after any assignment the start
                // date has a value.
                if (!datum.HasValue)
                    datum = dataConnector.getServerDate();

                if (_platnostOd != datum)
                {
                    // The old value is read with .Value. When auditing is on, the constructor has
                    // already assigned _platnostOd, so it holds a date here.
                    if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_IdBudova, enTrida.Budova, Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), datum.Value.ToShortDateString()));
                    _platnostOd = datum;
                }
            }
            get { return _platnostOd; }
        }

        /// <summary>
        ///     Důvod zahájení platnosti
        /// </summary>
        public string DuvodOd
        {
            set
            {
                if (_duvodOd != value)
                {
                    if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_IdBudova, enTrida.Budova, Resources.DetailDuvodOd, _duvodOd, value));
                    _duvodOd = value;
                }
            }
            get { return _duvodOd; }
        }

        /// <summary>
        ///     Datum do kdy je budova platná
        /// </summary>
        public DateTime? PlatnostDo
        {
            set
            {
                DateTime? datum = value;
                // Null becomes Defaults.DefaultDatetime rather than staying empty, so the end date
                // has a value after any assignment.
                if (!datum.HasValue)
                {
                    datum = Defaults.DefaultDatetime;
                }
                if (_platnostDo != datum)
                {
                    if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_IdBudova, enTrida.Budova, Resources.DetailPlatnostDo, _platnostDo.Value.ToShortDateString(), datum.Value.ToShortDateString()));
                    _platnostDo = datum;
                }
            }
            get { return _platnostDo; }
        }

        /// <summary>
        ///     Důvod zrušení platnosti
        /// </summary>
        public string DuvodDo
        {
            set
            {
                if (_duvodDo != value)
                {
                    if (_prvotniNaplneni) _auditChanges.Add(new AuditLog(_IdBudova, enTrida.Budova, Resources.DetailDuvodDo, _duvodDo, value));
                    _duvodDo = value;
                }
            }
            get { return _duvodDo; }
        }

        /// <summary>
        ///     Priznak zda je budova aktualne platna. V RVP nelze vybírat neplatné.
        /// </summary>
        public bool JeAktualnePlatny
        {
            get
            {
                // The start is compared with the full server date and time, but the end only with
                // today's date, so an end date equal to today keeps the building valid for the
                // rest of the day. For example, PlatnostDo at day N midnight and now at day N
                // 15:00 gives day N >= day N, which is true. A null bound makes the lifted
                // comparison false, so the result is false.
                DateTime now = DataConnector.GetInstance().getServerDateTime();
                if (PlatnostOd <= now && PlatnostDo >= now.Date)
                {
                    return true;
                }

                return false;
            }
        }

        /// <summary>
        ///     Textova reprezentace adresy
        /// </summary>
        public string TextAdresy
        {
            // Filled only by the loading constructor from the Adresa record; assigning IdAdresa
            // later does not refresh this text.
            get { return _textAdresa; }
        }

        /// <summary>
        ///     Textova reprezentace nazvu arealu
        /// </summary>
        public string TextArealNazev
        {
            get { return _textArealNazev; }
        }

        /// <summary>
        ///     Metoda pro znepplatnění budovy
        /// </summary>
        public void Zneplatnit()
        {
            DataConnector dataConnector = DataConnector.GetInstance();
            // Sets the end to the day before the server date, so JeAktualnePlatny turns false at
            // once: with server date day N, PlatnostDo becomes day N-1, and N-1 >= N fails. The
            // change is then saved, which for a loaded building also writes the PlatnostDo audit
            // entry.
            PlatnostDo = dataConnector.getServerDate().AddDays(-1);
            Ulozit();
        }

        /// <summary>
        ///     Metoda pro uložení dat o budově
        /// </summary>
        public void Ulozit()
        {
            try
            {
                   // The permission DataException is raised inside the try, so the caller receives
                   // it as the inner exception of the save error thrown in the catch below.
                   if (!Instance.ActiveSession.JeOpravnenProFunkci(402))
                   {
                       throw new DataException(
                           "Nemáte dostatečná oprávnění k provedení této operace.");
                   }

                DataConnector connector = DataConnector.GetInstance();
                OleDbCommand command = connector.GetNewCommand();

                command.CommandType = CommandType.Text;
                // OleDb binds parameters by position, not by name, so these Add calls must stay in
                // the same order as the ? placeholders in both the INSERT and the UPDATE text.
                command.Parameters.Add("@idOvm", OleDbType.Integer).Value = IdOvm;
                // An area id of 0, which the loading constructor produces for a missing area, is
                // stored as NULL.
                if (IdAreal == 0) IdAreal = null;
                command.Parameters.Add("@idAreal", OleDbType.Integer).Value = IdAreal;
                command.Parameters.Add("@idAdresa", OleDbType.Integer).Value = IdAdresa;
                command.Parameters.Add("@nazev", OleDbType.VarChar).Value = Nazev;
                command.Parameters.Add("@oznaceni", OleDbType.VarChar).Value = Oznaceni;
                command.Parameters.Add("@popis", OleDbType.VarChar).Value = Popis;
                command.Parameters.Add("@plocha", OleDbType.Decimal).Value = Plocha;
                command.Parameters.Add("@objem", OleDbType.Decimal).Value = Objem;
                command.Parameters.Add("@platnostOd", OleDbType.Date).Value = PlatnostOd;
                command.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = DuvodOd;
                command.Parameters.Add("@platnostDo", OleDbType.Date).Value = PlatnostDo;
                command.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = DuvodDo;
                foreach (OleDbParameter par in command.Parameters)
                {
                    // Null property values are replaced with DBNull.Value so the provider sends
                    // SQL NULL for them.
                    if (par.Value == null) { par.Value = DBNull.Value; }
                }

                //nova budova
                if (_IdBudova == Defaults.DefaultInt)
                {
                    command.CommandText = "INSERT INTO idm_ors_budova (id_ovm, id_areal, id_adresa, nazev, oznaceni, popis, plocha, objem, platnost_od, duvod_od, platnost_do, duvod_do) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
                    // The id returned by GetIdentity replaces the sentinel, so a later Ulozit on
                    // this object takes the UPDATE branch.
                    _IdBudova = connector.GetIdentity(command);
                }
                else
                {
                    // Added after the twelve value parameters so that it binds to the final ? in
                    // the WHERE clause.
                    command.Parameters.Add("@budovaId", OleDbType.Integer).Value = _IdBudova;
                    command.CommandText = "UPDATE idm_ors_budova SET " +
                                          " id_ovm=?, id_areal=?, id_adresa=?, nazev=?, oznaceni=?, popis=?, plocha=?, objem=?, platnost_od=?, duvod_od=?, platnost_do=?, duvod_do=? " +
                                          " WHERE id_budova=?";
                    connector.ExecuteNonQuery(command);

                    // Queued audit entries are written only after the update has run and are then
                    // cleared, so each change is logged once. If the update throws, the list is
                    // kept.
                    foreach (AuditLog log in _auditChanges)
                        log.Ulozit();
                    _auditChanges.Clear();
                }
            }
            catch (Exception ex)
            {
                // Any failure, including the permission check, reaches the caller as a
                // DataException with the cause as inner exception.
                throw new DataException("Chyba při ukládání dat do tabulky budov ", ex);
            }

        }

        /// <summary>
        ///     Metoda pro smazání budovy
        /// </summary>
        public void Smazat()
        {
            // A building that was never stored has nothing to delete, so the call returns without
            // a permission check or database access.
            if (_IdBudova != Defaults.DefaultInt)
            {
                try
                {
                    // As in Ulozit, the permission exception is caught below and wrapped in the
                    // delete error.
                    if (!Instance.ActiveSession.JeOpravnenProFunkci(402))
                    {
                        throw new DataException(
                            "Nemáte dostatečná oprávnění k provedení této operace.");
                    }

                    DataConnector connector = DataConnector.GetInstance();
                    OleDbCommand command = connector.GetNewCommand();

                    command.CommandType = CommandType.Text;
                    command.Parameters.Add("@budovaId", OleDbType.Integer).Value = _IdBudova;

                    command.CommandText = "DELETE FROM idm_ors_budova WHERE id_budova=?";
                    connector.ExecuteNonQuery(command);
                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při mazání dat tabulky budov", ex);
                }
            }    

        }


        //-------------------- CUSTOMIZACE ----------------------------------------
        public List<Budova> SeznamBudovPodleArealu(int idAreal)
        {
            return new List<Budova>();
        }


        //--------------- priznaky dat --------------------------------

        internal int _IdBudova = Defaults.DefaultInt;

        /// <summary>
        /// Audit entries collected by the setters since the object was loaded or since the last
        /// update.
        /// </summary>
        private List<AuditLog> _auditChanges = new List<AuditLog>();

        /// <summary>
        ///     Konstruktor pro vyplnění hodnot ve třídě Budova.cs na základě ID
        /// </summary>
        /// <param name="id">ID budova</param>
        public Budova(int id)
        {
            try
            {
                DataConnector connector = DataConnector.GetInstance();
                OleDbCommand command = connector.GetNewCommand();

                command.CommandType = CommandType.Text;
                command.Parameters.Add("@IdBudova", OleDbType.Integer).Value = id;

                command.CommandText = "SELECT * from idm_ors_budova WHERE id_budova=?";
                DataTable data = connector.GetData(command);

                // When no row or more than one row matches, the object keeps the sentinel id and
                // auditing stays off. It then behaves like a new building, and Ulozit would insert
                // it.
                if (data.Rows.Count == 1)
                {
                    _IdBudova = id;

                    IdOvm = DAKonverze.ToInt32(data.Rows[0]["id_ovm"]).GetValueOrDefault();
                    // GetValueOrDefault turns a NULL area into 0, which is why the lookup below
                    // skips 0 as well as null.
                    IdAreal = DAKonverze.ToInt32(data.Rows[0]["id_areal"]).GetValueOrDefault();
                    _textArealNazev = null;
                    if (IdAreal != null && IdAreal != 0)
                    {
                        // Loads the area only to copy its name; the Areal property builds its own
                        // instance when needed.
                        _textArealNazev = new Areal((int) IdAreal).Nazev;    
                    }

                    IdAdresa = DAKonverze.ToInt32(data.Rows[0]["id_adresa"]).GetValueOrDefault();
                    _textAdresa = null;
                    if (IdAdresa != null && IdAdresa != 0)
                    {
                        // The address text is copied once here and is not recomputed when IdAdresa
                        // changes.
                        _textAdresa = new Adresa((int) IdAdresa).TextAdresy;
                    }
                    
                    Nazev = DAKonverze.ToString(data.Rows[0]["nazev"]);
                    Oznaceni = DAKonverze.ToString(data.Rows[0]["oznaceni"]);
                    Popis = DAKonverze.ToString(data.Rows[0]["popis"]);
                    // NULL area and volume values are loaded as 0, not as null.
                    Plocha = DAKonverze.ToDecimal(data.Rows[0]["plocha"]).GetValueOrDefault();
                    Objem = DAKonverze.ToDecimal(data.Rows[0]["objem"]).GetValueOrDefault();
                    // Missing dates fall back to Defaults.DefaultDatetime. Every audited field is
                    // assigned here before the flag is set, so later audit entries have a loaded
                    // old value.
                    PlatnostOd = DAKonverze.ToDateTime(data.Rows[0]["platnost_od"]) ?? Defaults.DefaultDatetime;
                    PlatnostDo = DAKonverze.ToDateTime(data.Rows[0]["platnost_do"]) ?? Defaults.DefaultDatetime;
                    DuvodOd = DAKonverze.ToString(data.Rows[0]["duvod_od"]);
                    DuvodDo = DAKonverze.ToString(data.Rows[0]["duvod_do"]);

                    // Only from this point on do setter changes produce audit entries.
                    _prvotniNaplneni = true;
                }
            }
            catch (Exception ex)
            {
                // Failures while loading the row or the related area or address names surface as a
                // DataException with the cause as inner exception.
                throw new DataException("Chyba při výběru dat z tabulky budov", ex);
            }
        }

        /// <summary>
        ///     Prazdny konstruktor pro tvorbu nove budovy
        /// </summary>
        public Budova()
        {
        }
    }
}

/*
 * Loads one row of idm_ors_mistnost into a room object, lets callers edit its fields, and writes
 * it back with an INSERT or UPDATE through the shared DataConnector. The id constructor assigns
 * every column through the property setters while _prvotniNaplneni is still false and only then
 * sets it, so only edits made after loading queue AuditLog entries in _auditChanges. Ulozit checks
 * permission 402, picks INSERT or UPDATE by whether _IdMistnost still holds Defaults.DefaultInt,
 * and writes the queued audit entries only after an update. Zneplatnit and Smazat rely on the same
 * id and permission checks, and the building and part names are fetched once during the load.
 */
using System;
using System.Collections.Generic;
using System.Data;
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
    public class Mistnost
    {
        /// <summary>
        /// Stays at Defaults.DefaultInt until a row is loaded or an insert returns its identity;
        /// Ulozit and Smazat treat that value as meaning the room is not yet stored.
        /// </summary>
        internal int _IdMistnost = Defaults.DefaultInt;
        /// <summary>
        /// Set only at the end of a successful load; while it is false the setters change values
        /// without queuing audit entries, so neither the load itself nor edits to a new room
        /// produce any.
        /// </summary>
        private bool _prvotniNaplneni = false;

        /// <summary>
        /// Field changes waiting to be written, each holding the field label and the old and new
        /// text; the setters fill it and the update branch of Ulozit writes and clears it.
        /// </summary>
        private List<AuditLog> _auditChanges = new List<AuditLog>();

        /// <summary>
        ///  Konstruktor načte data ze záznamu
        /// </summary>
        /// <param name="id">Parametr Id z databáze</param>
        public Mistnost(int id)
        {
            // Any failure, including loading the related building or part, is rethrown as a
            // DataException that carries the original as its inner exception.
            try
            {
                DataConnector da = DataConnector.GetInstance();
                OleDbCommand oCmd = da.GetNewCommand();
                oCmd.CommandType = CommandType.Text;
                // OleDb binds parameters to the ? marks by position, not by name, so the name
                // given here is only a label.
                oCmd.Parameters.Add("@IdMistnost", OleDbType.Integer).Value = id;
                oCmd.CommandText = "SELECT * from idm_ors_mistnost WHERE id_mistnost=?";
                DataTable dtItems = da.GetData(oCmd);

                // With zero rows (an unknown id) or more than one, nothing is assigned: the object
                // keeps the default id and _prvotniNaplneni stays false, so a later Ulozit would
                // insert a new row.
                if (dtItems.Rows.Count == 1)
                {
                    _IdMistnost = id;
                    // A database NULL becomes 0 rather than null, so after a load IdBudova always
                    // has a value; for 0 the name lookup below is skipped and BudovaNazev stays
                    // null.
                    IdBudova = DAKonverze.ToInt32(dtItems.Rows[0]["id_budova"]) ?? 0;
                    if (IdBudova.HasValue && IdBudova.Value != 0)
                    {
                        var budova = new Budova(IdBudova.Value);
                        // The name is copied once here; within this class it is not refreshed when
                        // IdBudova changes later.
                        BudovaNazev = budova.Nazev;
                    }

                    IdCastBudovy = DAKonverze.ToInt32(dtItems.Rows[0]["id_cast_budovy"]) ?? 0;
                    if (IdCastBudovy.HasValue && IdCastBudovy.Value != 0)
                    {
                        var castBudovy = new CastBudovy(IdCastBudovy.Value);
                        CastBudovyNazev = castBudovy.Nazev;
                    }

                    Nazev = DAKonverze.ToString(dtItems.Rows[0]["nazev"]);
                    Oznaceni = DAKonverze.ToString(dtItems.Rows[0]["oznaceni"]);
                    Popis = DAKonverze.ToString(dtItems.Rows[0]["popis"]);
                    // Numeric columns that are NULL load as 0, so after a load these nullable
                    // properties hold 0 rather than null.
                    Plocha = DAKonverze.ToDecimal(dtItems.Rows[0]["plocha"]) ?? 0;
                    Objem = DAKonverze.ToDecimal(dtItems.Rows[0]["objem"]) ?? 0;
                    KapacitaOsob = DAKonverze.ToDecimal(dtItems.Rows[0]["kapacita_osob"]) ?? 0;
                    Poschodi = DAKonverze.ToShort(dtItems.Rows[0]["poschodi"]) ?? 0;
                    // Passing a non-null value keeps the PlatnostOd setter from substituting the
                    // server date; a NULL column becomes Defaults.DefaultDatetime for both dates.
                    PlatnostOd = DAKonverze.ToDateTime(dtItems.Rows[0]["platnost_od"]) ?? Defaults.DefaultDatetime;
                    PlatnostDo = DAKonverze.ToDateTime(dtItems.Rows[0]["platnost_do"]) ?? Defaults.DefaultDatetime;
                    DuvodOd = DAKonverze.ToString(dtItems.Rows[0]["duvod_od"]);
                    DuvodDo = DAKonverze.ToString(dtItems.Rows[0]["duvod_do"]);

                    // This must follow all the assignments above; set earlier, it would queue an
                    // audit entry for every loaded column, and the date setters would read .Value
                    // of a still-null old date.
                    _prvotniNaplneni = true;

                }
            }
            catch (Exception exc)
            {
                throw new DataException("Chyba při výběru dat z tabulky místností ", exc);
            }
        }

        public Mistnost()
        {

        }

        public Int32 IdMistnost
        {
            get { return this._IdMistnost; }
        }

        private Int32? _idBudova;

        public Int32? IdBudova
        {
            get
            {


                return _idBudova;
            }
            set
            {
                // Only the id is stored; changing the building queues no audit entry.
                if (_idBudova != value) { _idBudova = value; }
            }
        }
        private Budova _budova;

        /// <summary>
        /// Null when IdBudova is null; if the id has changed since the last read, the cached
        /// building is reloaded.
        /// </summary>
        public Budova Budova
        {
            get
            {
                if (IdBudova == null)
                    return null;
                if (_budova == null)
                {
                    _budova = new Budova(IdBudova.Value);
                }

                // Worked example: loaded with building 5 and then IdBudova set to 7, the next read
                // sees cached id 5 differ from 7 and loads building 7.
                if (_budova._IdBudova != IdBudova)
                {
                    _budova = new Budova(IdBudova.Value);
                }

                return _budova;
            }
        }
        private Int32? _idCastBudovy;

        public Int32? IdCastBudovy
        {
            get
            {


                return _idCastBudovy;
            }
            set
            {
                if (_idCastBudovy != value) { _idCastBudovy = value; }
            }
        }

        private CastBudovy _castBudovy;

        /// <summary>
        /// Null when IdCastBudovy is null; the cached part is reloaded whenever its id no longer
        /// matches IdCastBudovy.
        /// </summary>
        public CastBudovy CastBudovy
        {
            get
            {
                if (IdCastBudovy == null)
                    return null;
                if (_castBudovy == null)
                {
                    _castBudovy = new CastBudovy(IdCastBudovy.Value);
                }

                // Same rule as for the building: a cached part whose id differs from IdCastBudovy
                // is replaced on the next read.
                if (_castBudovy._IdCastBudovy != IdCastBudovy)
                {
                    _castBudovy = new CastBudovy(IdCastBudovy.Value);
                }

                return _castBudovy;
            }
        }

        private String _nazev;

        public String Nazev
        {
            get
            {


                return _nazev;
            }
            set
            {
                // Assigning the same text again queues nothing; the old value is taken into the
                // AuditLog before the field is overwritten, so this order must stay.
                if (_nazev != value)
                {
                    if (_prvotniNaplneni == true)
                    {
                        _auditChanges.Add(new AuditLog(_IdMistnost, Syvafen.Core.Data.enTrida.MISTNOSTI, Resources.DetailNazev, _nazev, value));
                    }
                    _nazev = value;
                }
            }
        }

        private String _oznaceni;

        public String Oznaceni
        {
            get
            {


                return _oznaceni;
            }
            set
            {
                if (_oznaceni != value)
                {
                    if (_prvotniNaplneni == true)
                    {
                        _auditChanges.Add(new AuditLog(_IdMistnost, Syvafen.Core.Data.enTrida.MISTNOSTI, Resources.DetailOznaceni, _oznaceni, value));
                    }
                    _oznaceni = value;
                }
            }
        }

        private String _popis;

        public String Popis
        {
            get
            {


                return _popis;
            }
            set
            {
                if (_popis != value)
                {
                    if (_prvotniNaplneni == true)
                    {
                        _auditChanges.Add(new AuditLog(_IdMistnost, Syvafen.Core.Data.enTrida.MISTNOSTI, Resources.DetailPopis, _popis, value));
                    }
                    _popis = value;
                }
            }
        }

        private Decimal? _objem;

        public Decimal? Plocha
        {
            get
            {


                return _plocha;
            }
            set
            {
                if (_plocha != value)
                {
                    if (_prvotniNaplneni == true)
                    {
                        // Convert.ToString turns a null old or new value into an empty string, so
                        // clearing Plocha from 12.5 logs "12.5" then "", with the digits in the
                        // current culture's format.
                        _auditChanges.Add(new AuditLog(_IdMistnost, Syvafen.Core.Data.enTrida.MISTNOSTI, Resources.DetailPlocha, Convert.ToString(_plocha), Convert.ToString(value)));
                    }
                    _plocha = value;
                }
            }
        }

        private Decimal? _plocha;

        public Decimal? Objem
        {
            get
            {


                return _objem;
            }
            set
            {
                if (_objem != value)
                {
                    if (_prvotniNaplneni == true)
                    {
                        _auditChanges.Add(new AuditLog(_IdMistnost, Syvafen.Core.Data.enTrida.MISTNOSTI, Resources.DetailObjem, Convert.ToString(_objem), Convert.ToString(value)));
                    }
                    _objem = value;
                }
            }
        }

        private decimal? _kapacitaOsob;

        public decimal? KapacitaOsob
        {
            get
            {


                return _kapacitaOsob;
            }
            set
            {
                if (_kapacitaOsob != value)
                {
                    if (_prvotniNaplneni == true)
                    {
                        _auditChanges.Add(new AuditLog(_IdMistnost, Syvafen.Core.Data.enTrida.MISTNOSTI, Resources.DetailMistnostKapacitaOsob, Convert.ToString(_kapacitaOsob), Convert.ToString(value)));
                    }
                    _kapacitaOsob = value;
                }
            }
        }

        private Int16 _poschodi;

        public Int16 Poschodi
        {
            get
            {


                return _poschodi;
            }
            set
            {
                if (_poschodi != value)
                {
                    if (_prvotniNaplneni == true)
                    {
                        _auditChanges.Add(new AuditLog(_IdMistnost, Syvafen.Core.Data.enTrida.MISTNOSTI, Resources.DetailMistnostPoschodi, Convert.ToString(_poschodi), Convert.ToString(value)));
                    }
                    _poschodi = value;
                }
            }
        }

        private DateTime? _platnostOd;

        public DateTime? PlatnostOd
        {
            get
            {


                return _platnostOd;
            }
            set
            {
                DataConnector dc = DataConnector.GetInstance();
                // A null assignment is replaced by the server's current date, so once assigned,
                // _platnostOd never holds null.
                var datum = value ?? dc.getServerDate();

                if (_platnostOd != datum)
                {
                    if (_prvotniNaplneni == true)
                    {
                        // .Value is reached only when _prvotniNaplneni is true, and by then the
                        // constructor has stored a non-null date, because this setter never stores
                        // null.
                        _auditChanges.Add(new AuditLog(_IdMistnost, Syvafen.Core.Data.enTrida.MISTNOSTI, Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), datum.ToShortDateString()));
                    }
                    _platnostOd = datum;
                }
            }
        }

        private String _duvodOd;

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
                        _auditChanges.Add(new AuditLog(_IdMistnost, Syvafen.Core.Data.enTrida.MISTNOSTI, Resources.DetailDuvodOd, _duvodOd, value));
                    }
                    _duvodOd = value;
                }
            }
        }

        private DateTime? _platnostDo;

        public DateTime? PlatnostDo
        {
            get
            {


                return _platnostDo;
            }
            set
            {
                // Unlike PlatnostOd, a null here becomes Defaults.DefaultDatetime rather than the
                // server date, and again the field never holds null after its first assignment.
                var datum = value ?? Defaults.DefaultDatetime;

                if (_platnostDo != datum)
                {
                    if (_prvotniNaplneni == true)
                    {
                        _auditChanges.Add(new AuditLog(_IdMistnost, Syvafen.Core.Data.enTrida.MISTNOSTI, Resources.DetailPlatnostDo, _platnostDo.Value.ToShortDateString(), datum.ToShortDateString()));
                    }
                    _platnostDo = datum;
                }
            }
        }

        private String _duvodDo;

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
                        _auditChanges.Add(new AuditLog(_IdMistnost, Syvafen.Core.Data.enTrida.MISTNOSTI, Resources.DetailDuvodDo, _duvodDo, value));
                    }
                    _duvodDo = value;
                }
            }
        }

        /// <summary>
        /// True when the server's current date and time fall within PlatnostOd..PlatnostDo, both
        /// ends inclusive (the whole day of PlatnostDo counts); a null date makes the comparison
        /// false.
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

        /// <summary>
        /// Within this class only the id constructor fills these; they stay null for a new room or
        /// when the related id is 0.
        /// </summary>
        public string CastBudovyNazev { get; set; }
        public string BudovaNazev { get; set; }

        /// <summary>
        /// Metoda nastaví PlatnostDo na včerejší datum a záznam uloží
        /// </summary>
        public void Zneplatnit()
        {
            DataConnector dc = DataConnector.GetInstance();
            // With server date D, PlatnostDo becomes D minus one day, so the check PlatnostDo >=
            // today's date in JeAktualnePlatny fails at once. The setter queues an audit entry,
            // which the update branch of Ulozit then writes. If Ulozit throws, the changed
            // PlatnostDo and the queued entry stay in memory.
            PlatnostDo = dc.getServerDate().AddDays(-1);
            Ulozit();
        }

        /// <summary>
        /// Metoda ukládající data do tabulky <mistnost> v databázi
        /// </summary>
        public void Ulozit()
        {
            try
            {
                // kontrola oprávnění
                if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(402))
                {
                    // This exception is caught by the catch below and rethrown wrapped in a second
                    // DataException with the save error message.
                    throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                }

                DataConnector da = DataConnector.GetInstance();
                OleDbCommand oCmd = da.GetNewCommand();

                oCmd.CommandType = CommandType.Text;
                // Parameters are added in the exact order of the ? marks in both the INSERT and
                // the UPDATE text, because OleDb matches them by position; nullable properties
                // without a value box to null here.
                oCmd.Parameters.Add("@idBudova", OleDbType.Integer).Value = IdBudova;
                oCmd.Parameters.Add("@idCastBudovy", OleDbType.Integer).Value = IdCastBudovy;
                oCmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = Nazev;
                oCmd.Parameters.Add("@oznaceni", OleDbType.VarChar).Value = Oznaceni;
                oCmd.Parameters.Add("@popis", OleDbType.VarChar).Value = Popis;
                oCmd.Parameters.Add("@plocha", OleDbType.Decimal).Value = Plocha;
                oCmd.Parameters.Add("@objem", OleDbType.Decimal).Value = Objem;
                oCmd.Parameters.Add("@kapacita_osob", OleDbType.Decimal).Value = KapacitaOsob;
                oCmd.Parameters.Add("@poschodi", OleDbType.Integer).Value = Poschodi;
                oCmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = PlatnostOd;
                oCmd.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = DuvodOd;
                oCmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = PlatnostDo;
                oCmd.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = DuvodDo;
                // OleDb does not send a parameter whose Value is null as SQL NULL, so every null,
                // whether an empty nullable or a null string, is replaced with DBNull.Value before
                // either command runs.
                foreach (OleDbParameter par in oCmd.Parameters)
                {
                    if (par.Value == null) { par.Value = DBNull.Value; }
                }

                // jedná se o nové místnosti
                if (_IdMistnost == Defaults.DefaultInt)
                {
                    oCmd.CommandText = "INSERT INTO idm_ors_mistnost (id_budova, id_cast_budovy, nazev, oznaceni, popis, plocha, objem, kapacita_osob, poschodi, platnost_od, duvod_od, platnost_do, duvod_do) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
                    // Storing the returned identity sends later calls to the UPDATE branch, so
                    // saving a new room twice updates it instead of inserting it again. No audit
                    // entries are written on this path; for a room made with the empty constructor
                    // the list is empty anyway.
                    _IdMistnost = da.GetIdentity(oCmd);
                }
                // modifikace stávajících místostí
                else
                {
                    // This is added after the thirteen field parameters so that it binds to the
                    // final ? in the WHERE clause.
                    oCmd.Parameters.Add("@mistnostId", OleDbType.Integer).Value = _IdMistnost;
                    oCmd.CommandText = "UPDATE idm_ors_mistnost SET  id_budova=?, id_cast_budovy=?, nazev=?, oznaceni=?, popis=?, plocha=?, objem=?, kapacita_osob=?, poschodi=?, platnost_od=?, duvod_od=?, platnost_do=?, duvod_do=?  WHERE id_mistnost=?";
                    da.ExecuteNonQuery(oCmd);

                    // Queued entries are saved only on update and the list is then cleared, so
                    // saving again does not write the same entries once more.
                    foreach (var log in _auditChanges)
                    {
                        log.Ulozit();
                    }
                    _auditChanges.Clear();
                }
            }
            catch (Exception exc)
            {
                throw new DataException("Chyba při ukládání dat do tabulky místností ", exc);
            }
        }

        /// <summary>
        /// Metoda mažící záznam z tabulky <idm_ors_mistnosti> v databázi
        /// tato metoda se používá, pokud neexistuje žádná schválená
        /// vazba na tento záznam
        /// </summary>
        public void Smazat()
        {
            // A room that was never stored is ignored without error; after a delete _IdMistnost
            // keeps its old value.
            if (_IdMistnost != Defaults.DefaultInt)
            {
                try
                {
                    // Deleting uses the same permission, 402, as saving.
                    if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(402))
                    {
                        throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                    }

                    DataConnector da = DataConnector.GetInstance();
                    OleDbCommand oCmd = da.GetNewCommand();
                    oCmd.CommandType = CommandType.Text;
                    oCmd.Parameters.Add("@mistnostId", OleDbType.Integer).Value = _IdMistnost;
                    oCmd.CommandText = "DELETE FROM idm_ors_mistnost WHERE id_mistnost=?";
                    da.ExecuteNonQuery(oCmd);
                }
                catch (Exception exc)
                {
                    throw new DataException("Chyba při mazání dat tabulky místností ", exc);
                }
            }
        }
    }
}

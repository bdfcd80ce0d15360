/*
 * Loads, edits, saves and deletes one row of the idm_ors_cast_budovy table: a building part with
 * its building, address, area, volume and validity period. The id constructor reads the row
 * through DataConnector and fills the properties. Only after that load finishes do the tracked
 * setters queue an AuditLog entry holding the old and new values. Ulozit checks the session right,
 * then inserts when no id is set yet and updates otherwise; on update it writes and clears the
 * queued audit entries. Zneplatnit ends validity as of yesterday and saves, and Smazat removes the
 * row.
 */
using System;
using System.Collections.Generic;
using Syvafen.Core;
using Syvafen.Core.Data;
using System.Data.OleDb;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Business;
using Syvafen.ORS.Properties;

namespace Syvafen.ORS.Business
{
    /// <summary>
    /// Třída pracující s jednou položkou seznamu
    /// </summary>
    public class CastBudovy
    {
        /// <summary>
        /// Stays at Defaults.DefaultInt until the row is loaded or inserted; Ulozit and Smazat use
        /// this value to tell a new, unsaved object from a stored one.
        /// </summary>
        internal int _IdCastBudovy = Defaults.DefaultInt;
        /// <summary>
        /// Id v databázi
        /// </summary>
        public int IdCastBudovy { get { return _IdCastBudovy; } }

        /// <summary>
        /// Set only at the end of a successful load in the id constructor. Values assigned while
        /// loading, or on an object made with the parameterless constructor, are therefore never
        /// audited.
        /// </summary>
        private bool _prvotniNaplneni;
        /// <summary>
        /// Entries are cleared once they have been written on save.
        /// </summary>
        private List<AuditLog> _auditChanges = new List<AuditLog>();

        private Budova _budova = null;
        private int? _idBudova = null;
        public int? IdBudova
        {
            get { return _idBudova; }
            // Unlike the text, number and date properties, a change of the building id queues no
            // audit entry.
            set 
            {
                if (_idBudova != value)
                {
                    _idBudova = value;
                }
            }
        }

        /// <summary>
        /// Glob. třída Budova 
        /// </summary>
        public Budova Budova
        {
            get
            {
                // Returns null without a building id; otherwise a new Budova is constructed from
                // IdBudova on every read.
                if (!IdBudova.HasValue)
                {
                    return null;
                }

                this._budova = new Budova(this.IdBudova.Value);

                if (_budova._IdBudova != this.IdBudova)
                {
                    this._budova = new Budova(this.IdBudova.Value);
                }

                return this._budova;
            }
        }

        private int? _idAdresa = null;
        public int? IdAdresa
        {
            get { return _idAdresa; }
            // A change of the address id is not audited either.
            set
            {
                if (_idAdresa != value)
                {
                    _idAdresa = value;
                }
            }
        }

        private string _nazev;
        public string Nazev
        {
            get { return _nazev; }
            set
            {
                if (_nazev != value)
                {
                    // Before the initial load has finished, the assignment only stores the value.
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(this._IdCastBudovy, enTrida.CastBudovy, Resources.DetailNazev, _nazev, value));
                    }

                    _nazev = value;
                }
            }
        }

        private string _oznaceni;
        public string Oznaceni
        {
            get { return _oznaceni; }
            set
            {
                if (_oznaceni != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(this._IdCastBudovy, enTrida.CastBudovy, Resources.DetailOznaceni, _oznaceni, value));
                    }

                    _oznaceni = value;
                }
            }
        }

        private string _popis;
        public string Popis
        {
            get { return _popis; }
            set
            {
                if (_popis != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(this._IdCastBudovy, enTrida.CastBudovy, Resources.DetailPopis, _popis, value));
                    }

                    _popis = value;
                }
            }
        }

        private decimal? _plocha = null;
        public decimal? Plocha
        {
            get { return _plocha; }
            set
            {
                if (_plocha != value)
                {
                    if (_prvotniNaplneni)
                    {
                        // Old and new values are logged through Convert.ToString, so a null area
                        // is written to the log as an empty string.
                        _auditChanges.Add(new AuditLog(this._IdCastBudovy, enTrida.CastBudovy, Resources.DetailPlocha, Convert.ToString(this._plocha), Convert.ToString(value)));
                    }

                    _plocha = value;
                }
            }
        }

        private decimal? _objem = null;
        public decimal? Objem
        {
            get { return _objem; }
            set
            {
                if (_objem != value)
                {
                    if (_prvotniNaplneni)
                    {
                        // Logged the same way as Plocha, so a null volume also appears as an empty
                        // string.
                        _auditChanges.Add(new AuditLog(this._IdCastBudovy, enTrida.CastBudovy, Resources.DetailObjem, Convert.ToString(this._objem), Convert.ToString(value)));
                    }

                    _objem = value;
                }
            }
        }

        private DateTime? _platnostOd = null;
        public DateTime? PlatnostOd
        {
            get { return _platnostOd; }
            set
            {
                var dataConnector = DataConnector.GetInstance();

                // A null value is replaced with the server date, so this setter never stores null;
                // the comparison and the audit entry use the replaced value.
                DateTime? od = value ?? dataConnector.getServerDate();
                if (this._platnostOd != od)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(this._IdCastBudovy, enTrida.CastBudovy, Resources.DetailPlatnostOd, this._platnostOd.Value.ToShortDateString(), od.Value.ToShortDateString()));
                    }

                    _platnostOd = od;
                }
            }
        }

        private string _duvodOd;
        public string DuvodOd
        {
            get { return _duvodOd; }
            set
            {
                if (_duvodOd != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(this._IdCastBudovy, enTrida.CastBudovy, Resources.DetailDuvodOd, _duvodOd, value));
                    }

                    _duvodOd = value;
                }
            }
        }

        private DateTime? _platnostDo = null;
        public DateTime? PlatnostDo
        {
            get { return _platnostDo; }
            set
            {
                // A null value becomes Defaults.DefaultDatetime, so this setter never stores null;
                // the comparison and the audit entry use the substituted value.
                var platnostDo = value != null ? value : Defaults.DefaultDatetime;
                if (this._platnostDo != platnostDo)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(this._IdCastBudovy, enTrida.CastBudovy, Resources.DetailPlatnostDo, this._platnostDo.Value.ToShortDateString(), platnostDo.Value.ToShortDateString()));
                    }

                    _platnostDo = platnostDo;
                }
            }
        }

        private string _duvodDo;
        public string DuvodDo
        {
            get { return _duvodDo; }
            set
            {
                if (_duvodDo != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(this._IdCastBudovy, enTrida.CastBudovy, Resources.DetailDuvodDo, _duvodDo, value));
                    }

                    _duvodDo = value;
                }
            }
        }

        public bool JeAktualnePlatny
        {
            get
            {
                var now = DataConnector.GetInstance().getServerDateTime();
                // The start is compared with the server's full date and time, the end only with
                // today's date, so an item whose PlatnostDo is today stays valid all day. A null
                // bound makes the lifted comparison false. Example: after Zneplatnit on day D,
                // PlatnostDo is D-1, and D-1 >= D fails.
                if (PlatnostOd <= now && PlatnostDo >= now.Date)
                {
                    return true;
                }
                return false;
            }
        }

        /// <summary>
        /// Display texts filled only by the id constructor from the linked address and building;
        /// they are not saved and do not follow later changes to IdAdresa or IdBudova.
        /// </summary>
        public string TextAdresy { get; set; }
        public string BudovaNazev { get; set; }

        /// <summary>
        /// Nacte a inicializuje konktretni castBudovyId z databaze
        /// </summary>
        public CastBudovy(int id)
        {
            try
            {
                DataConnector dataConnector = DataConnector.GetInstance();
                OleDbCommand cmd = dataConnector.GetNewCommand();
                cmd.CommandType = System.Data.CommandType.Text;
                // The single ? placeholder is bound by position to this parameter.
                cmd.Parameters.Add("@idCastBudovy", OleDbType.Integer).Value = id;
                cmd.CommandText = "SELECT * from idm_ors_cast_budovy WHERE id_cast_budovy=?";
                System.Data.DataTable dtItem = dataConnector.GetData(cmd);

                // Any other row count, including zero for an unknown id, leaves the object
                // unloaded. The id stays at Defaults.DefaultInt, so a later Ulozit inserts a new
                // row, and auditing stays off.
                if (dtItem.Rows.Count == 1)
                {
                    this._IdCastBudovy = id;
                    // A database null becomes 0, so IdBudova is never null after a load; 0 means
                    // no building and skips the name lookup.
                    this.IdBudova = DAKonverze.ToInt32(dtItem.Rows[0]["id_budova"]) ?? 0;

                    if(this.IdBudova != null && this.IdBudova != 0)
                    {
                        var budova = new Budova(this.IdBudova.Value);
                        this.BudovaNazev = budova.Nazev;
                    }
                    
                    this.IdAdresa = DAKonverze.ToInt32(dtItem.Rows[0]["id_adresa"]) ?? 0;
                    if (this.IdAdresa != null && this.IdAdresa != 0)
                    {
                        var adresa = new Adresa(this.IdAdresa.Value);
                        this.TextAdresy = adresa.TextAdresy;
                    }

                    this.Nazev = DAKonverze.ToString(dtItem.Rows[0]["nazev"]);
                    this.Oznaceni = DAKonverze.ToString(dtItem.Rows[0]["oznaceni"]);
                    this.Popis = DAKonverze.ToString(dtItem.Rows[0]["popis"]);
                    // Null area or volume is loaded as 0, not null.
                    this.Plocha = DAKonverze.ToDecimal(dtItem.Rows[0]["plocha"]) ?? 0;
                    this.Objem = DAKonverze.ToDecimal(dtItem.Rows[0]["objem"]) ?? 0;

                    // Null dates become Defaults.DefaultDatetime before they reach the setters, so
                    // the setters' own null handling is not used here.
                    this.PlatnostOd = DAKonverze.ToDateTime(dtItem.Rows[0]["platnost_od"]) ?? Defaults.DefaultDatetime;
                    this.PlatnostDo = DAKonverze.ToDateTime(dtItem.Rows[0]["platnost_do"]) ?? Defaults.DefaultDatetime;
                    this.DuvodOd = DAKonverze.ToString(dtItem.Rows[0]["duvod_od"]);
                    this.DuvodDo = DAKonverze.ToString(dtItem.Rows[0]["duvod_do"]);

                    _prvotniNaplneni = true;
                }
            }
            catch (Exception e)
            {
                // Any failure, including one in the Budova or Adresa lookup, comes out as a
                // DataException with the original as its inner exception.
                throw new DataException("Chyba při výběru dat z tabulky částí budov ", e);
            }
        }

        /// <summary>
        /// Creates an unsaved object: the id stays at Defaults.DefaultInt, so Ulozit inserts, and
        /// the setters never audit.
        /// </summary>
        public CastBudovy()
        {
        }

        public void Zneplatnit()
        {
            DataConnector dataConnector = DataConnector.GetInstance();
            // The end of validity is set to the day before the current server date and saved at
            // once; on a loaded object this change is also audited.
            PlatnostDo = dataConnector.getServerDate().AddDays(-1);
            this.Ulozit();
        }

        /// <summary>
        /// Uloží změny do databáze
        /// </summary>
        public void Ulozit()
        {
            try
            {
                // Right 402 is required. The refusal is thrown inside the try, so callers receive
                // it wrapped in the outer DataException.
                if (!Instance.ActiveSession.JeOpravnenProFunkci(402))
                {
                    throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                }

                DataConnector dataConnector = DataConnector.GetInstance();
                OleDbCommand cmd = dataConnector.GetNewCommand();
                cmd.CommandType = System.Data.CommandType.Text;

                // OleDb binds parameters by position to the ? placeholders, so this order must
                // match the column order in both the INSERT and the UPDATE text.
                cmd.Parameters.Add("@idBudova", OleDbType.Integer).Value = this.IdBudova;
                cmd.Parameters.Add("@idAdresa", OleDbType.Integer).Value = this.IdAdresa;
                cmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = this.Nazev;
                cmd.Parameters.Add("@oznaceni", OleDbType.VarChar).Value = this.Oznaceni;
                cmd.Parameters.Add("@popis", OleDbType.VarChar).Value = this.Popis;
                cmd.Parameters.Add("@plocha", OleDbType.Decimal).Value = this.Plocha;
                cmd.Parameters.Add("@objem", OleDbType.Decimal).Value = this.Objem;
                cmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = this.PlatnostOd;
                cmd.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = this.DuvodOd;
                cmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = this.PlatnostDo;
                cmd.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = this.DuvodDo;
                foreach (OleDbParameter par in cmd.Parameters)
                {
                    // Under ADO.NET rules a null parameter value counts as not supplied, so it is
                    // replaced with DBNull.Value to write SQL NULL.
                    if (par.Value == null) { par.Value = DBNull.Value; }
                }

                //INSERT
                if (_IdCastBudovy == Defaults.DefaultInt)
                {
                    cmd.CommandText = @"INSERT INTO idm_ors_cast_budovy (
                        id_budova, 
                        id_adresa,
                        nazev, 
                        oznaceni, 
                        popis, 
                        plocha, 
                        objem, 
                        platnost_od, 
                        duvod_od, 
                        platnost_do, 
                        duvod_do)
                    Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";

                    // The returned value becomes the object's id, so later Ulozit calls take the
                    // UPDATE branch. No audit entries are written on this path.
                    _IdCastBudovy = dataConnector.GetIdentity(cmd);
                }
                //UPDATE
                else
                {
                    // Added last so that it binds to the ? in the WHERE clause after the eleven
                    // column values.
                    cmd.Parameters.Add("@castBudovyId", OleDbType.Integer).Value = _IdCastBudovy;

                    cmd.CommandText = @"UPDATE idm_ors_cast_budovy SET 
                        id_budova=?, 
                        id_adresa=?, 
                        nazev=?, 
                        oznaceni=?, 
                        popis=?, 
                        plocha=?, 
                        objem=?, 
                        platnost_od=?, 
                        duvod_od=?, 
                        platnost_do=?, 
                        duvod_do=?
                        WHERE id_cast_budovy=?";

                    dataConnector.ExecuteNonQuery(cmd);
                    // Audit entries are written only after the update has run, and cleared only
                    // after all of them were written, so a second save does not log them again.
                    foreach (AuditLog log in _auditChanges)
                    {
                        log.Ulozit();
                    }
                    _auditChanges.Clear();
                }
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při ukládání dat do tabulky částí budov ", e);
            }
        }

        /// <summary>
        /// Smaže objekt v DB
        /// </summary>
        public void Smazat()
        {
            // An object that was never saved has nothing to delete, so the call does nothing. Deleting
            // takes the same right as Ulozit.
            if (_IdCastBudovy != Defaults.DefaultInt)
            {
                try
                {
                    if (!Instance.ActiveSession.JeOpravnenProFunkci(402))
                    {
                        throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                    }

                    DataConnector dataConnector = DataConnector.GetInstance();

                    OleDbCommand cmd = dataConnector.GetNewCommand();
                    cmd.CommandType = System.Data.CommandType.Text;
                    cmd.Parameters.Add("@castBudovyId", OleDbType.Integer).Value = _IdCastBudovy;
                    cmd.CommandText = "DELETE FROM idm_ors_cast_budovy WHERE id_cast_budovy=?";
                    dataConnector.ExecuteNonQuery(cmd);
                }
                catch (Exception e)
                {
                    // Permission refusals and database errors alike come out as this
                    // DataException.
                    throw new DataException("Chyba při mazání dat tabulky částí budov ", e);
                }
            }
        }
    }
}

/*
 * Represents one row of the idm_ors_stanoviste table. The id constructor reads the row, plus the
 * linked employee's name and room name; the property setters track changes; Ulozit or Smazat write
 * the record back. Once a loaded record has been filled, the setters for the name, validity dates
 * and reasons queue AuditLog entries in a shared list, which Ulozit writes after an update. Ulozit
 * inserts when the id still holds Defaults.DefaultInt and otherwise updates by id. Saving and
 * deleting both require the Orsupravastanovist right of the active session, and Zneplatnit ends
 * validity yesterday and then saves through Ulozit.
 */
using System;
using System.Collections.Generic;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using static Syvafen.Core.Data.SQLConfig;
using Syvafen.Core.Exceptions;
using Syvafen.ORS.Properties;
using Syvafen.Core;

namespace Syvafen.ORS.Business
{
    /// <summary>
    /// Třída pro práci se stanovišti.
    /// </summary>
    public class Stanoviste
    {

        /// <summary>
        /// Holds Defaults.DefaultInt until the record is loaded or inserted. Ulozit uses that value
        /// to choose INSERT over UPDATE, and Smazat uses it to do nothing. It is internal, so other
        /// classes in the assembly can read it.
        /// </summary>
        internal int _IdStanoviste = Defaults.DefaultInt;
        /// <summary>
        /// Stays false while the loading constructor assigns properties, so those assignments queue
        /// no audit entries. It becomes true only after a row was found and fully read; a new empty
        /// instance never sets it, so its changes are never audited.
        /// </summary>
        private bool _prvotniNaplneni = false;

        /// <summary>
        /// ID stanoviště z db
        /// </summary>
        public int IdStanoviste
        {
            get { return _IdStanoviste; }
        }

        /// <summary>
        /// Audit entries queued by the setters, each holding the property caption, the old value
        /// and the new value; Ulozit saves and clears them after an update.
        /// </summary>
        private List<AuditLog> _auditChanges = new List<AuditLog>();
        /// <summary>
        /// Cached room object, built on first read by the Mistnost getter.
        /// </summary>
        private Mistnost _mistnost;
        private string _nazev;
        private int? _idMistnost;
        private int _idZamestnanec;
        private string _nazevZamestanec;
        private DateTime? _platnostOd;
        private string _duvodOd;
        private DateTime? _platnostDo;
        private string _duvodDo;

        /// <summary>
        /// Název
        /// </summary>
        public string Nazev
        {
            get { return _nazev; }
            set
            {
                // Assigning an equal value queues nothing, so re-setting unchanged data leaves the
                // audit list untouched.
                if (_nazev != value)
                {
                    if (_prvotniNaplneni) { _auditChanges.Add(new AuditLog(_IdStanoviste, enTrida.Stanoviste, Resources.DetailNazev, _nazev, value)); }
                    _nazev = value;
                }
            }
        }

        /// <summary>
        /// Id místnosti
        /// </summary>
        public int? IdMistnost
        {
            get { return _idMistnost; }
            // Neither this setter nor the IdZamestnanec one queues an audit entry, so room and
            // employee changes are saved without a log record.
            set
            {
                if (_idMistnost != value)
                {
                    _idMistnost = value;
                }
            }
        }

        /// <summary>
        /// ID zaměstnance
        /// </summary>
        public int IdZamestnanec
        {
            get { return _idZamestnanec; }
            set
            {
                if (_idZamestnanec != value)
                {
                    _idZamestnanec = value;
                }
            }
        }

        /// <summary>
        /// Místnost ve které je umístěno stanoviště
        /// </summary>
        public Mistnost Mistnost
        {
            get
            {
                // Returns null when no room id is set. Otherwise it builds the room once and
                // rebuilds it whenever IdMistnost differs from the cached room's id: with room 5
                // cached and IdMistnost set to 7, the next read loads room 7.
                if (this.IdMistnost == null)
                    return null;
                if (_mistnost == null)
                {
                    _mistnost = new Mistnost(this.IdMistnost.Value);
                }

                if (_mistnost._IdMistnost != this.IdMistnost)
                {
                    _mistnost = new Mistnost(this.IdMistnost.Value);
                }
                return _mistnost;
            }
        }

        /// <summary>
        /// Platnost od
        /// </summary>
        public DateTime? PlatnostOd
        {
            get { return _platnostOd; }
            set
            {
                var conn = DataConnector.GetInstance(enUloziste.ORS);
                // A null assignment becomes the server date, so after a load or any set this
                // property is not null. Assigning null to a loaded record therefore queues an
                // entry from the old date to the server date if they differ.
                if (value == null) value = conn.getServerDate();
                if (_platnostOd != value)
                {
                    // Dates are logged in short date form, so a change of time within the same day
                    // still queues an entry whose old and new text read the same.
                    if (_prvotniNaplneni) { _auditChanges.Add(new AuditLog(_IdStanoviste, enTrida.Stanoviste, Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), value.Value.ToShortDateString() )); }
                    _platnostOd = value;
                }
            }
        }

        /// <summary>
        /// Důvod od
        /// </summary>
        public string DuvodOd
        {
            get { return _duvodOd; }
            set
            {
                if (_duvodOd != value)
                {
                    if (_prvotniNaplneni) { _auditChanges.Add(new AuditLog(_IdStanoviste, enTrida.Stanoviste, Resources.DetailDuvodOd, _duvodOd, value)); }
                    _duvodOd = value;
                }
            }
        }

        /// <summary>
        /// Platnost do
        /// </summary>
        public DateTime? PlatnostDo
        {
            get { return _platnostDo; }
            set
            {
                // A null end date becomes Defaults.DefaultDatetime, not the server date as in
                // PlatnostOd.
                if (value == null) value = Defaults.DefaultDatetime;
                if (_platnostDo != value)
                {
                    if (_prvotniNaplneni) { _auditChanges.Add(new AuditLog(_IdStanoviste, enTrida.Stanoviste, Resources.DetailPlatnostDo, _platnostDo.Value.ToShortDateString(), value.Value.ToShortDateString() )); }
                    _platnostDo = value;
                }
            }
        }

        /// <summary>
        /// Důvod do
        /// </summary>
        public string DuvodDo
        {
            get { return _duvodDo; }
            set
            {
                if (_duvodDo != value)
                {
                    if (_prvotniNaplneni) { _auditChanges.Add(new AuditLog(_IdStanoviste, enTrida.Stanoviste, Resources.DetailDuvodDo, _duvodDo, value)); }
                    _duvodDo = value;
                }
            }
        }

        /// <summary>
        /// Ověřuje, zda je aktuální záznam platný, na základě LocalDate
        /// </summary>
        public bool JeAktualnePlatny
        {
            get
            {
                // Each read asks the server for its date. If either bound is null, the lifted
                // comparison yields false, so the record counts as not valid.
                var date = DataConnector.GetInstance(enUloziste.ORS).getServerDate();
                // Compares against the server date, so a record whose PlatnostDo is
                // yesterday's date is already invalid today; both bounds are inclusive.
                if (this.PlatnostOd <= date && this.PlatnostDo >= date)
                {
                    return true;
                }
                return false;
            }
        }

        /// <summary>
        /// Nazev místnosti
        /// </summary>
        public string MistnostNazev { get; set; }

        /// <summary>
        /// Jméno zaměstnance
        /// </summary>
        public string ZamestnanecNazev
        {
            get
            {
                // Filled only by the loading constructor, as surname, a space and given name. It
                // stays null for a new instance, for employee id 0, or when the employee row is
                // not found, and changing IdZamestnanec does not refresh it.
                return _nazevZamestanec;
            }
        }



        /// <summary>
        /// Zneplatní údaj zadáním data platnosti na včerejší od dnešního dne
        /// </summary>
        public void Zneplatnit()
        {
            DataConnector conn = DataConnector.GetInstance(enUloziste.ORS);
            // With the server date as today, PlatnostDo becomes yesterday, so JeAktualnePlatny
            // turns false at once. On a loaded record this also queues an audit entry, and Ulozit
            // then applies its permission check and may throw.
            this.PlatnostDo = conn.getServerDate().AddDays(-1);
            Ulozit();
        }

        /// <summary>
        /// Vytvoří nové prázdné stanoviště.
        /// </summary>
        public Stanoviste()
        {
        }

        /// <summary>
        /// Načte stanovište s daným ID.
        /// </summary>
        /// <param name="id">ID stanoviště</param>
        public Stanoviste(int id)
        {
            try
            {
                DataConnector conn = DataConnector.GetInstance(enUloziste.ORS);
                System.Data.OleDb.OleDbCommand cmd = conn.GetNewCommand();
                cmd.CommandType = System.Data.CommandType.Text;
                cmd.Parameters.Add("@idStanoviste", System.Data.OleDb.OleDbType.Integer).Value = id;
                cmd.CommandText = "SELECT * from idm_ors_stanoviste WHERE id_stanoviste=?";
                System.Data.DataTable tb = conn.GetData(cmd);

                // Any row count other than one leaves the object as an empty record with the
                // default id, so a later Ulozit would insert rather than update.
                if (tb.Rows.Count == 1)
                {
                    _IdStanoviste = id;
                    this.Nazev = DAKonverze.ToString(tb.Rows[0]["nazev"]);

                    // A null column becomes 0 rather than null, which is why the room check below
                    // tests for both.
                    this.IdMistnost = DAKonverze.ToInt32(tb.Rows[0]["id_mistnost"]) ?? default(int);

                    this.IdZamestnanec = DAKonverze.ToInt32(tb.Rows[0]["id_zamestnanec"]) ?? default(int);

                    _nazevZamestanec = null;
                    // Employee id 0 is treated as no employee, so no second query is made.
                    if (this.IdZamestnanec != default(int))
                    {
                        System.Data.OleDb.OleDbCommand cmdZamestanec = conn.GetNewCommand();
                        cmdZamestanec.CommandType = System.Data.CommandType.Text;
                        cmdZamestanec.Parameters.Add("@idZamestnanec", System.Data.OleDb.OleDbType.Integer).Value = this.IdZamestnanec;
                        cmdZamestanec.CommandText = "SELECT prijmeni, jmeno from idm_zamestnanec WHERE id_zamestnanec=?";
                        System.Data.DataTable tbZamestanec = conn.GetData(cmdZamestanec);
                        if (tbZamestanec.Rows.Count == 1)
                        {
                            _nazevZamestanec = DAKonverze.ToString(tbZamestanec.Rows[0]["prijmeni"]) + " " + DAKonverze.ToString(tbZamestanec.Rows[0]["jmeno"]);
                        }
                    }

                    if (this.IdMistnost != null && this.IdMistnost != 0)
                    {
                        // MistnostNazev is copied once here from a separately loaded room and is
                        // not updated when IdMistnost changes later.
                        Mistnost mistnost = new Mistnost((int)this.IdMistnost);
                        this.MistnostNazev = mistnost.Nazev;
                    }

                    // Missing dates fall back to Defaults.DefaultDatetime; the setters run here
                    // with auditing still off.
                    this.PlatnostOd = DAKonverze.ToDateTime(tb.Rows[0]["platnost_od"]) ?? Defaults.DefaultDatetime;
                    this.PlatnostDo = DAKonverze.ToDateTime(tb.Rows[0]["platnost_do"]) ?? Defaults.DefaultDatetime;
                    this.DuvodOd = DAKonverze.ToString(tb.Rows[0]["duvod_od"]);
                    this.DuvodDo = DAKonverze.ToString(tb.Rows[0]["duvod_do"]);
                    // Set last, so every assignment above counts as initial filling and only later
                    // changes are audited.
                    _prvotniNaplneni = true;
                }
            }
            catch (Exception ex)
            {
                // Any failure, including one in the employee or room lookups, is rethrown as a
                // DataException with the original as the inner exception.
                throw new DataException("Chyba při výběru dat z tabulky stanovišť ", ex);
            }
        }

        /// <summary>
        /// Uloží aktuální data do databáze
        /// </summary>
        public void Ulozit()
        {
            try
            {
                // The permission DataException thrown here is caught below and wrapped again, so
                // callers receive it as the inner exception.
                if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(enRole.Orsupravastanovist))
                {
                    throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                }

                DataConnector conn = DataConnector.GetInstance(enUloziste.ORS);
                System.Data.OleDb.OleDbCommand cmd = conn.GetNewCommand();
                cmd.CommandType = System.Data.CommandType.Text;

                // OleDb parameters are positional, so their order must match the question marks.
                // The seven shared values serve both statements, and the id for the UPDATE is
                // appended last to match its WHERE clause.
                cmd.Parameters.Add("@nazev", System.Data.OleDb.OleDbType.VarChar).Value = this.Nazev;
                // A null room id and null reasons are sent as DBNull.
                cmd.Parameters.Add("@idMistnost", System.Data.OleDb.OleDbType.Integer).Value = (object)this.IdMistnost ?? DBNull.Value;
                cmd.Parameters.Add("@idZamestnanec", System.Data.OleDb.OleDbType.Integer).Value = this.IdZamestnanec;
                cmd.Parameters.Add("@platnostOd", System.Data.OleDb.OleDbType.Date).Value = this.PlatnostOd;
                cmd.Parameters.Add("@duvodOd", System.Data.OleDb.OleDbType.VarChar).Value = (object)this.DuvodOd ?? DBNull.Value;
                cmd.Parameters.Add("@platnostDo", System.Data.OleDb.OleDbType.Date).Value = this.PlatnostDo;
                cmd.Parameters.Add("@duvodDo", System.Data.OleDb.OleDbType.VarChar).Value = (object)this.DuvodDo ?? DBNull.Value;
                if (_IdStanoviste == Defaults.DefaultInt)
                {
                    cmd.CommandText = "INSERT INTO idm_ors_stanoviste" +
                        " (nazev, id_mistnost, id_zamestnanec, platnost_od, duvod_od, platnost_do, duvod_do)" +
                        " Values (?, ?, ?, ?, ?, ?, ?)";
                    // The result of GetIdentity becomes the record's id, so later saves on this
                    // object take the UPDATE path.
                    _IdStanoviste = conn.GetIdentity(cmd);

                }
                else
                {
                    cmd.Parameters.Add("@stanovisteId", System.Data.OleDb.OleDbType.Integer).Value = this._IdStanoviste;
                    cmd.CommandText = "UPDATE idm_ors_stanoviste SET " +
                        " nazev=?, id_mistnost=?, id_zamestnanec=?, platnost_od=?, duvod_od=?, platnost_do=?, duvod_do=? " +
                        " WHERE id_stanoviste=?";
                    // Queued audit entries are written only after a successful update, and only
                    // for updates; the list is then cleared, so saving again does not write them again.
                    conn.ExecuteNonQuery(cmd);

                    //zalogovani zmen
                    foreach (AuditLog log in _auditChanges)
                    {
                        log.Ulozit();
                    }
                    _auditChanges.Clear();
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při ukládání dat do tabulky stanovišť ", ex);
            }
        }


        /// <summary>
        /// Smaže záznam z databáze
        /// </summary>
        public void Smazat()
        {
            // A record with the default id is ignored, without any permission check or database
            // call.
            if (_IdStanoviste != Defaults.DefaultInt)
            {
                try
                {
                    if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(enRole.Orsupravastanovist))
                    {
                        throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                    }

                    DataConnector conn = DataConnector.GetInstance(enUloziste.ORS);
                    System.Data.OleDb.OleDbCommand cmd = conn.GetNewCommand();
                    cmd.CommandType = System.Data.CommandType.Text;
                    cmd.Parameters.Add("@stanovisteId", System.Data.OleDb.OleDbType.Integer).Value = this._IdStanoviste;
                    cmd.CommandText = "DELETE FROM idm_ors_stanoviste WHERE id_stanoviste=?";
                    conn.ExecuteNonQuery(cmd);
                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při mazání dat tabulky stanovišť ", ex);
                }
            }
        }
    }
}

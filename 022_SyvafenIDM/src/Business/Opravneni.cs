/*
 * Holds one row of idm_opravneni, which binds an OVM, an agenda and an application with a validity
 * range, reasons and an access flag, and writes that row back to the database. The object is
 * filled either by id in the constructor or by application and agenda code in Naplnit; both go
 * through naplnit and then set _prvotniNaplneni, after which every setter that changes a value
 * queues an AuditLog. Ulozit checks the session for function 102 and, through ProvedKontrolu, that
 * no other record for the same application and agenda overlaps in time, then inserts or updates
 * the row and writes the queued audit entries. Smazat removes the attached agenda roles before the
 * row, inside one transaction.
 */
using System;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using static Syvafen.Core.Data.SQLConfig;
using System.Collections.Generic;
using Syvafen.IDM.Properties;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Trida reprezentujici zaznam z tabulky IDM_OPRAVNENI.
    /// </summary>
    public class Opravneni
    {

        /// <summary>
        /// Interni promenna reprezentujici ID opravneni.
        /// </summary>
        internal int _idOpravneni = Defaults.DefaultInt;

        /// <summary>
        /// Vraci ID opravneni.
        /// </summary>
        public int IdOpravneni
        {
            get { return _idOpravneni; }
        }

        OVM _ovm;

        /// <summary>
        /// Vraci instanci OVM patricneho k tomuto opravneni.
        /// </summary>
        public OVM Ovm
        {
            // Created lazily and rebuilt whenever IdOVM no longer matches the cached object's id,
            // so a change of IdOVM takes effect on the next read; the OVM constructor throws when
            // no such row exists.
            get
            {
                if (_ovm == null)
                {
                    _ovm = new OVM(IdOVM);
                }
                if (_ovm.IdOvm != IdOVM)
                {
                    _ovm = new OVM(IdOVM);
                }
                return _ovm;
            }
        }

        Agenda _agenda;

        /// <summary>
        /// Vraci instanci Agenda patricneho k tomuto opravneni.
        /// </summary>
        public Agenda Agenda
        {
            get
            {
                // Same caching as Ovm, keyed on IdAgenda.
                if (_agenda == null)
                {
                    _agenda = new Agenda(IdAgenda);
                }
                if (_agenda._idAgenda != IdAgenda)
                {
                    _agenda = new Agenda(IdAgenda);
                }
                return _agenda;
            }
        }

        Aplikace _aplikace;

        /// <summary>
        /// Vraci instanci Aplikace patricneho k tomuto opravneni.
        /// </summary>
        public Aplikace Aplikace
        {
            get
            {
                // Same caching as Ovm, keyed on IdAplikace.
                if (_aplikace == null)
                {
                    _aplikace = new Aplikace(IdAplikace);
                }
                if (_aplikace._idAplikace != IdAplikace)
                {
                    _aplikace = new Aplikace(IdAplikace);
                }
                return _aplikace;
            }
        }

        /// <summary>
        /// Vraci AIS informačního systému.
        /// </summary>
        public Ais Ais
        {
            get
            {
                // Reached through Aplikace, so reading it may first load the application.
                return Aplikace.Ais;
            }
        }


        /// <summary>
        /// Interni property pro vlastnost IdOVM.
        /// </summary>
        int _idOvm;

        /// <summary>
        /// ID OVM.
        /// </summary>
        public int IdOVM
        {
            get { return _idOvm; }
            set
            {
                // Ids are audited as their string forms; a change here also makes the Ovm property
                // reload on its next read.
                if (_idOvm != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idOpravneni, enTrida.tIdm_OPRAVNENI, Resources.OrganVerejneMoci, Convert.ToString(_idOvm), Convert.ToString(value)));
                    }

                    _idOvm = value;
                }
            }
        }

        /// <summary>
        /// Interni property pro vlastnost IdAgenda.
        /// </summary>
        int _idAgenda;

        /// <summary>
        /// ID Agenda.
        /// </summary>
        public int IdAgenda
        {
            get { return _idAgenda; }
            set
            {
                // A change here also makes the Agenda property reload on its next read.
                if (_idAgenda != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idOpravneni, enTrida.tIdm_OPRAVNENI, Resources.Agenda, Convert.ToString(_idAgenda), Convert.ToString(value)));
                    }

                    _idAgenda = value;
                }
            }
        }

        /// <summary>
        /// Interni property pro vlastnost IdAplikace.
        /// </summary>
        int _idAplikace;

        /// <summary>
        /// ID Aplikace.
        /// </summary>
        public int IdAplikace
        {
            get { return _idAplikace; }
            set
            {
                // A change here also makes the Aplikace property, and with it Ais, reload on the
                // next read.
                if (_idAplikace != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idOpravneni, enTrida.tIdm_OPRAVNENI, Resources.AplikaceIS, Convert.ToString(_idAplikace), Convert.ToString(value)));
                    }

                    _idAplikace = value;
                }
            }
        }

        /// <summary>
        /// Interni property pro vlastnost PlatnostOd.
        /// </summary>
        DateTime? _platnostOd;

        /// <summary>
        /// Datum 'Platnost od'.
        /// </summary>
        public DateTime? PlatnostOd
        {
            get { return _platnostOd; }
            set
            {
                // As in OVM, a null start becomes the server's current date, so PlatnostOd is
                // never null once assigned.
                DataConnector dc = DataConnector.GetInstance(enUloziste.tUlozisteKORADM);

                DateTime? v = value;
                if (v.HasValue == false)
                    v = dc.getServerDate();

                if (_platnostOd != v)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idOpravneni, enTrida.tIdm_OPRAVNENI, Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), v.Value.ToString()));
                    }

                    _platnostOd = v;
                }
            }
        }

        /// <summary>
        /// Interni property pro vlastnost PlatnostDo.
        /// </summary>
        DateTime? _platnostDo;

        /// <summary>
        /// Datum 'Platnost do'.
        /// </summary>
        public DateTime? PlatnostDo
        {
            get { return _platnostDo; }
            set
            {
                DateTime? v = value;
                // A null end date is stored as Defaults.DefaultDatetime, so Ulozit writes that
                // value rather than NULL.
                if (v.HasValue == false)
                    v = Defaults.DefaultDatetime;

                if (_platnostDo != v)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idOpravneni, enTrida.tIdm_OPRAVNENI, Resources.DetailPlatnostDo, _platnostDo.Value.ToShortDateString(), v.Value.ToString()));
                    }

                    _platnostDo = v;
                }
            }
        }

        /// <summary>
        /// Interni property pro vlastnost DuvodOd.
        /// </summary>
        string _duvodOd;

        /// <summary>
        /// Duvod.
        /// </summary>
        public string DuvodOd
        {
            get { return _duvodOd; }
            set
            {
                if (_duvodOd != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idOpravneni, enTrida.tIdm_OPRAVNENI, Resources.DetailDuvodOd, _duvodOd, value));
                    }

                    _duvodOd = value;
                }
            }
        }


        /// <summary>
        /// Interni property pro vlastnost DuvodDo.
        /// </summary>
        string _duvodDo;

        /// <summary>
        /// Duvod.
        /// </summary>
        public string DuvodDo
        {
            get { return _duvodDo; }
            set
            {
                if (_duvodDo != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idOpravneni, enTrida.tIdm_OPRAVNENI, Resources.DetailDuvodDo, _duvodDo, value));
                    }

                    _duvodDo = value;
                }
            }
        }

        /// <summary>
        /// Interni property pro vlastnost JePovolenPristup.
        /// </summary>
        bool _jePovolenPristup;

        /// <summary>
        /// Je povolen pristup.
        /// </summary>
        public bool JePovolenPristup
        {
            get { return _jePovolenPristup; }
            set
            {
                if (_jePovolenPristup != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idOpravneni, enTrida.tIdm_OPRAVNENI, Resources.JePovolenPristup, Convert.ToString(_jePovolenPristup), Convert.ToString(value)));
                    }

                    _jePovolenPristup = value;
                }
            }
        }


        /// <summary>
        /// Vraci, zda tento zaznam je aktualne platny.
        /// </summary>
        public bool JeAktualnePlatny
        {
            get
            {
                // Uses the database server's date; if PlatnostOd or PlatnostDo is null the lifted
                // comparisons are false, so an empty object does not count as valid.
                DateTime now = DataConnector.GetInstance(enUloziste.tUlozisteKORADM).getServerDate();
                if (PlatnostOd <= now && PlatnostDo >= now)
                    return true;
                else
                    return false;
            }
        }

        /// <summary>
        /// Konstruktor
        /// </summary>
        /// <param name="id">parametr id (id_opravneni)</param>
        public Opravneni(int id)
        {
            // Only exactly one matching row fills the object. Zero rows leave it empty with the
            // default id, so Existuje returns false and a later Ulozit would insert. Any error,
            // including one from naplnit, is wrapped in DataException.
            try
            {
                DataConnector dc = DataConnector.GetInstance(enUloziste.tUlozisteKORADM);
                OleDbCommand cmd = dc.GetNewCommand();

                cmd.CommandType = CommandType.Text;
                cmd.Parameters.Add(new OleDbParameter("@idOpravneni", OleDbType.Integer)).Value = id;
                cmd.CommandText = "SELECT * from idm_opravneni WHERE id_opravneni=?";

                DataTable dataTable = dc.GetData(cmd);
                if (dataTable.Rows.Count == 1)
                {
                    naplnit(dataTable.Rows[0]);
                    _prvotniNaplneni = true;
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky oprávnění", ex);
            }
        }

        /// <summary>
        /// Empty instance for a new record; _prvotniNaplneni stays false, so its setters queue no
        /// audit entries and Ulozit inserts it.
        /// </summary>
        public Opravneni() { }

        private void naplnit(DataRow row)
        {
            // The id field is set directly because IdOpravneni has no setter. The other values go
            // through setters, which queue nothing on a fresh instance since _prvotniNaplneni is
            // set only after this returns. The .Value calls throw when those columns are null.
            _idOpravneni = DAKonverze.ToInt32(row, "id_opravneni").Value;
            IdOVM = DAKonverze.ToInt32(row, "id_ovm").Value;
            IdAgenda = DAKonverze.ToInt32(row, "id_agenda").Value;
            IdAplikace = DAKonverze.ToInt32(row, "id_aplikace").Value;
            PlatnostOd = DAKonverze.ToDateTime(row, "platnost_od");
            PlatnostDo = DAKonverze.ToDateTime(row, "platnost_do");
            DuvodOd = DAKonverze.ToString(row, "duvod_od");
            DuvodDo = DAKonverze.ToString(row, "duvod_do");
            JePovolenPristup = DAKonverze.ToBoolean(row, "je_povolen_pristup").Value;
        }

        /// <summary>
        /// Priznak, ze se provedlo prvotni naplneni. To je mozne potom pouzit pro odlisni zachazeni s property.
        /// </summary>
        bool _prvotniNaplneni = false;

        /// <summary>
        /// Interni promenna obsahujici kolekci zmen v property k odeslani do logu.
        /// </summary>
        List<AuditLog> _auditChanges = new List<AuditLog>();

        /// <summary>
        /// Metoda pro naplneni vlastnosti instance daty.
        /// </summary>
        public void Naplnit(int idAplikace, string kodAgenda)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(enUloziste.tUlozisteKORADM);
                // The application id is assigned before the lookup, so it stays set even when no
                // single row matches.
                IdAplikace = idAplikace;

                OleDbCommand cmd = dc.GetNewCommand();

                cmd.CommandType = CommandType.Text;
                cmd.Parameters.Add(new OleDbParameter("@kodAgenda", OleDbType.VarChar)).Value = kodAgenda;
                cmd.Parameters.Add(new OleDbParameter("@idAplikace", OleDbType.Integer)).Value = idAplikace;

                // Joins idm_agenda because the caller supplies the agenda code, not its id; the
                // two parameters above are added in the order of the two '?' placeholders.
                cmd.CommandText =
                    "Select opr.* " +
                    "From idm_opravneni opr " +
                        "Join idm_agenda agenda " +
                        "On opr.id_agenda = agenda.id_agenda " +
                    "Where kod_agenda = ? " +
                        "and id_aplikace = ?";

                DataTable dataTable = dc.GetData(cmd);

                // No row or several rows leave the record fields unfilled and Existuje false.
                if (dataTable.Rows.Count == 1)
                {
                    naplnit(dataTable.Rows[0]);
                    _prvotniNaplneni = true;
                    // tady neni potreba nic resetovat, byla to "cista" instance, nemela v sobe zadne zmeny
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky idm_opravneni.", ex);
            }
        }

        /// <summary>
        /// The id leaves its default only through naplnit or an insert in Ulozit, so this is true
        /// for loaded or saved records.
        /// </summary>
        public bool Existuje()
        {
            if (_idOpravneni == Defaults.DefaultInt)
                return false;
            else
                return true;
        }

        public void Zneplatnit()
        {
            DataConnector dc = DataConnector.GetInstance(enUloziste.tUlozisteKORADM);
            // Ends validity one day before the server date and saves at once; a server date of 10
            // March gives PlatnostDo 9 March, so JeAktualnePlatny turns false. Going through
            // Ulozit, this needs function 102 and must pass the overlap check.
            this.PlatnostDo = dc.getServerDate().AddDays(-1);
            this.Ulozit();
        }

        private void ProvedKontrolu()
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(enUloziste.tUlozisteKORADM);
                OleDbCommand cmd = dc.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                cmd.Parameters.Add(new OleDbParameter("@idAplikace", OleDbType.Integer)).Value = this.IdAplikace;
                cmd.Parameters.Add(new OleDbParameter("@idAgenda", OleDbType.Integer)).Value = this.IdAgenda;
                // Loads every record for the same application and agenda, whatever its OVM.
                cmd.CommandText = "SELECT * from idm_opravneni WHERE id_aplikace=? AND id_agenda=?";

                DataTable dataTable = dc.GetData(cmd);

                for (int i = 0; i < dataTable.Rows.Count; i++)
                {
                    DateTime? platnostOdDb = DAKonverze.ToDateTime(dataTable.Rows[i]["platnost_od"]);
                    DateTime? platnostDoDb = DAKonverze.ToDateTime(dataTable.Rows[i]["platnost_do"]);
                    int idOpravneniDb = Convert.ToInt32(dataTable.Rows[i]["id_opravneni"]);

                    // The record's own row is skipped by id, so saving it again does not collide
                    // with itself; for a new record IdOpravneni is the default id, so all rows are
                    // compared.
                    if (idOpravneniDb != this.IdOpravneni && Spol.ZjistiProtnutiIntervalu(platnostOdDb, platnostDoDb, this.PlatnostOd, this.PlatnostDo))
                    {
                        throw new DataException("Nelze uložit oprávnění, protože takové již během této časové platnosti existuje.");
                    }
                }
            }
            catch (Exception ex)
            {
                // Also catches the DataException thrown above, so the overlap message arrives as
                // the inner exception of this one.
                throw new DataException("Chyba při provádění kontroly oprávnění k uložení", ex);
            }
        }

        /// <summary>
        /// Metoda pro ulozeni dat.
        /// </summary>
        public void Ulozit()
        {
            try
            {
                // Checked first, before the overlap check or any write.
                if (!Instance.ActiveSession.JeOpravnenProFunkci(102))
                {
                    throw new DataException("Nemáte dostatečná oprávnění k provedení této operace (nastavte uživateli oprávnění 102");
                }

                DataConnector dc = DataConnector.GetInstance(enUloziste.tUlozisteKORADM);

                ProvedKontrolu();

                OleDbCommand cmd = dc.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                // OLE DB binds '?' placeholders by position, so these eight parameters must stay
                // in the column order used by both the INSERT and the UPDATE below; null dates and
                // reasons are sent as DBNull.
                cmd.Parameters.Add(new OleDbParameter("@idOvm", OleDbType.Integer)).Value = this.IdOVM;
                cmd.Parameters.Add(new OleDbParameter("@idAgenda", OleDbType.Integer)).Value = this.IdAgenda;
                cmd.Parameters.Add(new OleDbParameter("@idAplikace", OleDbType.Integer)).Value = this.IdAplikace;
                cmd.Parameters.Add(new OleDbParameter("@platnostOd", OleDbType.Date)).Value = (object)this.PlatnostOd ?? DBNull.Value;
                cmd.Parameters.Add(new OleDbParameter("@duvodOd", OleDbType.VarChar)).Value = (object)this.DuvodOd ?? DBNull.Value;
                cmd.Parameters.Add(new OleDbParameter("@platnostDo", OleDbType.Date)).Value = (object)this.PlatnostDo ?? DBNull.Value;
                cmd.Parameters.Add(new OleDbParameter("@duvodDo", OleDbType.VarChar)).Value = (object)this.DuvodDo ?? DBNull.Value;
                cmd.Parameters.Add(new OleDbParameter("@jePovolenPristup", OleDbType.Boolean)).Value = this.JePovolenPristup;

                // The default id marks a record not yet in the table.
                if (_idOpravneni == Defaults.DefaultInt)
                {
                    cmd.CommandText = "INSERT INTO idm_opravneni " +
                        "(id_ovm, id_agenda, id_aplikace, platnost_od, duvod_od, platnost_do, duvod_do, je_povolen_pristup) " +
                        "Values (?, ?, ?, ?, ?, ?, ?, ?)";

                    // The value from GetIdentity becomes the record's id, so later saves of the
                    // same object take the UPDATE branch; only a creation entry is logged here.
                    _idOpravneni = dc.GetIdentity(cmd);

                    new AuditLog(IdOpravneni, enTrida.tIdm_OPRAVNENI, "Založení záznamu", "-", "-").Ulozit();
                }
                else
                {
                    // Appended as the ninth parameter to match the WHERE placeholder that follows
                    // the eight SET placeholders.
                    cmd.Parameters.Add(new OleDbParameter("@opravneniId", OleDbType.Integer)).Value = _idOpravneni;
                    cmd.CommandText = "UPDATE idm_opravneni " +
                        "SET id_ovm=?, id_agenda=?, id_aplikace=?, platnost_od=?, duvod_od=?, platnost_do=?, duvod_do=?, je_povolen_pristup = ? " +
                        "WHERE id_opravneni=?";

                    // Audit entries are written only after the update succeeded; if
                    // ExecuteNonQuery throws, the queue is kept.
                    dc.ExecuteNonQuery(cmd);

                    // The queue is cleared after writing, so saving the same instance again
                    // writes only entries queued since the last save.
                    foreach (AuditLog log in _auditChanges)
                    {
                        log.Ulozit();
                    }
                    _auditChanges.Clear();
                }

            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při ukládání dat do tabulky oprávnění", ex);
            }
        }
        /// <summary>
        /// Metoda pro smazani zaznamu.
        /// </summary>
        public void Smazat()
        {
            // A record that was never loaded or saved has nothing to delete, so the call does
            // nothing.
            if (_idOpravneni != Defaults.DefaultInt)
            {
                try
                {
                    DataConnector dc = DataConnector.GetInstance(enUloziste.tUlozisteKORADM);

                    // A transaction is opened, committed or rolled back here only if none was
                    // running, so within a caller's transaction this delete joins it and leaves
                    // commit and rollback to the caller.
                    bool originalStarted = dc.IsTransactionStarted;
                    if (!originalStarted)
                        dc.BeginTrans();

                    try
                    {
                        // Roles are deleted before the permission row, so no idm_agendova_role row
                        // is left referring to a removed id_opravneni; each role is loaded through
                        // its own constructor first.
                        foreach (AgendovaRole ar in DejPrivazaneAgendoveRole())
                        {
                            ar.Smazat();
                        }

                        // smazani vlastniho oprávnění
                        OleDbCommand cmd = dc.GetNewCommand();
                        cmd.CommandType = CommandType.Text;
                        cmd.Parameters.Add(new OleDbParameter("@opravneniId", OleDbType.Integer)).Value = _idOpravneni;
                        cmd.CommandText = "DELETE FROM idm_opravneni WHERE id_opravneni=?";
                        dc.ExecuteNonQuery(cmd);

                        if (!originalStarted)
                            dc.CommitTrans();
                    }
                    catch (Exception)
                    {
                        if (!originalStarted)
                            dc.RollbackTrans();

                        // Rethrows the original exception after any rollback; the outer handler
                        // wraps it in DataException.
                        throw;
                    }


                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při mazání dat tabulky oprávnění", ex);
                }
            }
        }

        /// <summary>
        /// Vrati kolekci prirazenych agendovych roli.
        /// </summary>
        public List<AgendovaRole> DejPrivazaneAgendoveRole()
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(enUloziste.tUlozisteKORADM);
                List<AgendovaRole> output = new List<AgendovaRole>();

                OleDbCommand cmd = dc.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                cmd.Parameters.Add(new OleDbParameter("@idOpravneni", OleDbType.Integer)).Value = this._idOpravneni;
                cmd.CommandText =
                    "Select id_agendova_role " +
                    "From idm_agendova_role " +
                    "Where id_opravneni = ?";

                DataTable dataTable = dc.GetData(cmd);
                foreach (DataRow dr in dataTable.Rows)
                {
                    // Each id found becomes a full AgendovaRole through its constructor, one
                    // object per row; no rows give an empty list.
                    output.Add(new AgendovaRole(DAKonverze.ToInt32(dr, "id_agendova_role").Value));
                }
                return output;
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky agendových rolí", ex);
            }
        }

        /// <summary>
        /// Vrati kolekci agendových rolí podle činnosti a registru.
        /// </summary>
        public List<AgendovaRole> DejAgendoveRolePodleCinnostiRegistru(int idCinnost, enRegistr registr)
        {
            List<AgendovaRole> lstAr = new List<AgendovaRole>();
            try
            {
                DataConnector dc = DataConnector.GetInstance(enUloziste.tUlozisteKORADM);
                OleDbCommand cmd = dc.GetNewCommand();

                cmd.CommandType = CommandType.Text;
                cmd.Parameters.Add(new OleDbParameter("@idOpravneni", OleDbType.Integer)).Value = _idOpravneni;
                cmd.Parameters.Add(new OleDbParameter("@idCinnost", OleDbType.Integer)).Value = idCinnost;
                // The enum is cast through short to int to match the Integer parameter.
                cmd.Parameters.Add(new OleDbParameter("@registr", OleDbType.Integer)).Value = (int)(short)registr;
                cmd.CommandText = "SELECT id_agendova_role FROM idm_agendova_role WHERE id_opravneni=? AND id_cinnost=? AND registr=?";
                DataTable dataTable = dc.GetData(cmd);
                if (dataTable.Rows.Count > 0)
                {
                    for (int i = 0; i < dataTable.Rows.Count; i++)
                    {
                        lstAr.Add(new AgendovaRole(Convert.ToInt32(dataTable.Rows[i]["id_agendova_role"])));
                    }
                }

            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky agendových rolí", ex);
            }

            // Empty when nothing matches; database errors surface as DataException instead.
            return lstAr;
        }

    }
}

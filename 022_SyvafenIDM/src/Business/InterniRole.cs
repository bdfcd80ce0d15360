/*
 * Loads, saves, deletes and invalidates one row of the idm_interni_role table, which links an
 * application to an OkruhPusobnosti and carries a validity period with a reason for its start and
 * its end. The id constructor reads the row and only then sets _prvotniNaplneni. From that point
 * the validity and reason setters queue an AuditLog entry for each real change. Ulozit inserts or
 * updates depending on whether the key is still Defaults.DefaultInt, and it writes the queued
 * entries only after an update. Zneplatnit moves the end of validity to yesterday and saves at
 * once.
 */
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.ORS.Business;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.IDM.Properties;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Interní role aplikace
    /// </summary>
    public class InterniRole
    {
        /// <summary>
        /// Database key of the role; while it equals Defaults.DefaultInt the role counts as
        /// unsaved, which decides both Existuje and whether Ulozit inserts or updates.
        /// </summary>
        internal int _idInterniRole = Defaults.DefaultInt;

        /// <summary>
        /// Related objects cached by the Aplikace and OkruhPusobnosti properties below and rebuilt
        /// from the current Id values.
        /// </summary>
        private Aplikace _aplikace;
        private OkruhPusobnosti _okruhPusobnosti;

        /// <summary>
        /// Pending audit entries from the setters. Only the UPDATE branch of Ulozit writes them,
        /// and it empties the list once they are written.
        /// </summary>
        private List<AuditLog> _auditChanges = new List<AuditLog>();

        private DateTime? _platnostOd;
        private DateTime? _platnostDo;
        private string _duvodOd;
        private string _duvodDo;
        /// <summary>
        /// Set only at the end of a successful load in the id constructor; until then the setters
        /// change values without queuing audit entries, so filling a new role leaves no
        /// field-change audit trail.
        /// </summary>
        private bool _prvotniNaplneni = false;

        #region Properties

        public int IdInterniRole => _idInterniRole;

        public int IdOkruhPusobnosti { get; set; }
        /// <summary>
        /// Okruh působnosti
        /// </summary>
        public OkruhPusobnosti OkruhPusobnosti
        {
            get
            {
                if (_okruhPusobnosti == null)
                {
                    _okruhPusobnosti = new OkruhPusobnosti(IdOkruhPusobnosti);
                }
                // Rebuilds the cache when IdOkruhPusobnosti changed after the first read, e.g.
                // cached for id 3, IdOkruhPusobnosti set to 5, the next read constructs new
                // OkruhPusobnosti(5).
                if (_okruhPusobnosti.IdOkruhPusobnosti != IdOkruhPusobnosti)
                {
                    _okruhPusobnosti = new OkruhPusobnosti(IdOkruhPusobnosti);
                }
                return _okruhPusobnosti;
            }
        }

        public int IdAplikace { get; set; }
        /// <summary>
        /// Aplikace
        /// </summary>
        public Aplikace Aplikace
        {
            get
            {
                if (_aplikace == null)
                {
                    _aplikace = new Aplikace(IdAplikace);
                }
                // Same rule as for OkruhPusobnosti: a changed IdAplikace makes the next read
                // construct a fresh Aplikace.
                if (_aplikace._idAplikace != IdAplikace)
                {
                    _aplikace = new Aplikace(IdAplikace);
                }
                return _aplikace;
            }
        }

        /// <summary>
        /// Reading Ais goes through the Aplikace property, so it may construct the Aplikace first.
        /// </summary>
        public Ais Ais => Aplikace.Ais;

        public DateTime? PlatnostOd
        {
            get
            {
                return _platnostOd;
            }
            set
            {
                var dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Aplikacni);

                // A null start means the current server date, so this setter never leaves
                // _platnostOd null.
                if (value == null)
                {
                    value = dataConnector.getServerDate();
                }
                if (_platnostOd != value)
                {
                    if (_prvotniNaplneni)
                    {
                        // The audit entry records the old value as a short date, or "-" when there
                        // was none, and the new value with its full ToString, time included.
                        _auditChanges.Add(new AuditLog(_idInterniRole, enTrida.IDM_INTERNI_ROLE, Resources.DetailPlatnostOd, _platnostOd?.ToShortDateString() ?? "-", value.Value.ToString()));
                    }
                    _platnostOd = value;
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
                if (value == null)
                {
                    // A null end is stored as Defaults.DefaultDatetime, so the saved row gets that
                    // value rather than NULL.
                    value = Defaults.DefaultDatetime;
                }
                if (_platnostDo != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idInterniRole, enTrida.IDM_INTERNI_ROLE, Resources.DetailPlatnostDo, _platnostDo?.ToShortDateString() ?? "-", value.Value.ToString()));
                    }
                    _platnostDo = value;
                }
            }
        }
        public string DuvodOd
        {
            get
            {
                return _duvodOd;
            }
            set
            {
                // Strings compare by value, so assigning the same text queues nothing.
                if (_duvodOd != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idInterniRole, enTrida.IDM_INTERNI_ROLE, Resources.DetailDuvodOd, _duvodOd, value));
                    }
                    _duvodOd = value;
                }
            }
        }
        public string DuvodDo
        {
            get
            {
                return _duvodDo;
            }
            set
            {
                if (_duvodDo != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idInterniRole, enTrida.IDM_INTERNI_ROLE, Resources.DetailDuvodDo, _duvodDo, value));
                    }
                    _duvodDo = value;
                }
            }
        }

        public bool JeAktualnePlatny
        {
            get
            {
                // Both bounds are inclusive and compared with the server date, e.g. PlatnostOd 1
                // Jan, PlatnostDo 31 Jan and server date 31 Jan give true. A null bound makes the
                // lifted comparison false, so a role loaded without platnost_od is never valid.
                DateTime dnes = DataConnector.GetInstance(SQLConfig.enUloziste.Aplikacni).getServerDate();

                if (PlatnostOd <= dnes)
                {
                    if (PlatnostDo >= dnes)
                    {
                        return true;
                    }
                }
                return false;
            }
        }
        #endregion
        #region Methods
        /// <summary>
        /// Interní role existuje?
        /// </summary>
        /// <returns>true / false = existuje / neexistuje</returns>
        public bool Existuje()
        {
            if (_idInterniRole == Defaults.DefaultInt)
            {
                return false;
            }
            return true;
        }
        /// <summary>
        /// Zneplatní interní roli
        /// </summary>
        public void Zneplatnit()
        {
            var dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.Aplikacni);

            // E.g. a server date of 10 March sets PlatnostDo to 9 March, which fails the
            // PlatnostDo >= today test in JeAktualnePlatny at once; for a loaded role the setter
            // also queues an audit entry that the following Ulozit writes.
            PlatnostDo = dataConnector.getServerDate().AddDays(-1);
            Ulozit();
        }
        /// <summary>
        /// Uloží nebo aktualizuje údaje o interní roli aplikace
        /// </summary>
        public void Ulozit()
        {
            try
            {
                // The permission check is inside the try, so a refusal also reaches the caller
                // wrapped in the outer DataException.
                if (!Instance.ActiveSession.JeOpravnenProFunkci((int)enFunkceSystemu.IDM_INTERNI_ROLE_S))
                {
                    throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                }

                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Aplikacni);
                OleDbCommand dbCommand = dc.GetNewCommand();
                dbCommand.CommandType = CommandType.Text;
                // OleDb binds parameters by position, so the order of these Add calls must match
                // the ? placeholders; the id parameter is added last in the UPDATE branch to fit
                // its WHERE clause.
                dbCommand.Parameters.Add("@idOkruhPusobnosti", OleDbType.Integer).Value = IdOkruhPusobnosti;
                dbCommand.Parameters.Add("@idAplikace", OleDbType.Integer).Value = IdAplikace;
                dbCommand.Parameters.Add("@platnostOd", OleDbType.Date).Value = (object)PlatnostOd ?? DBNull.Value;
                dbCommand.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = (object)DuvodOd ?? DBNull.Value;
                dbCommand.Parameters.Add("@platnostDo", OleDbType.Date).Value = (object)PlatnostDo ?? DBNull.Value;
                dbCommand.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = (object)DuvodDo ?? DBNull.Value;
                if (_idInterniRole == Defaults.DefaultInt)
                {
                    dbCommand.CommandText = "INSERT INTO idm_interni_role (id_okruh_pusobnosti, id_aplikace, platnost_od,duvod_od,platnost_do,duvod_do) Values (?, ?, ?, ?, ?, ?)";
                    // Storing the new key makes a later Ulozit on the same object update instead
                    // of inserting again; only a creation entry is audited here.
                    _idInterniRole = dc.GetIdentity(dbCommand);
                    new AuditLog(_idInterniRole, enTrida.IDM_INTERNI_ROLE, "Založení záznamu", "-", "-").Ulozit();
                }
                else
                {
                    dbCommand.Parameters.Add("@interniRoleId", OleDbType.Integer).Value = _idInterniRole;
                    dbCommand.CommandText = "UPDATE idm_interni_role SET id_okruh_pusobnosti=?, id_aplikace=?, platnost_od=?,duvod_od=?,platnost_do=?,duvod_do=? WHERE id_interni_role=?";
                    dc.ExecuteNonQuery(dbCommand);

                    // Queued entries are written only after the update succeeded, then cleared so
                    // the next save does not repeat them.
                    foreach (AuditLog auditChange in _auditChanges)
                    {
                        auditChange.Ulozit();
                    }
                    _auditChanges.Clear();
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při ukládání dat do tabulky interních rolí", ex);
            }
        }
        /// <summary>
        /// Smaže interní roli
        /// </summary>
        public void Smazat()
        {
            // An unsaved role has no row, so nothing is deleted.
            if (_idInterniRole != Defaults.DefaultInt)
            {
                try
                {
                    DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Aplikacni);
                    OleDbCommand dbCommand = dc.GetNewCommand();
                    dbCommand.CommandType = CommandType.Text;
                    dbCommand.Parameters.Add("@ovmId", OleDbType.Integer).Value = _idInterniRole;
                    dbCommand.CommandText = "DELETE FROM idm_interni_role WHERE id_interni_role=?";
                    dc.ExecuteNonQuery(dbCommand);
                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při mazání dat tabulky interních rolí", ex);
                }
            }
        }

        #endregion

        /// <summary>
        /// Needs exactly one matching row; otherwise the key stays Defaults.DefaultInt and Existuje
        /// returns false.
        /// </summary>
        public InterniRole(int id)
        {
            try
            {
                DataConnector dc = DataConnector.GetInstance(SQLConfig.enUloziste.Aplikacni);
                OleDbCommand dbCommand = dc.GetNewCommand();
                dbCommand.CommandType = CommandType.Text;
                dbCommand.Parameters.Add("@idInterniRole", OleDbType.Integer).Value = id;
                dbCommand.CommandText = "SELECT * from idm_interni_role WHERE id_interni_role=?";
                DataTable data = dc.GetData(dbCommand);
                if (data.Rows.Count == 1)
                {
                    _idInterniRole = id;
                    IdOkruhPusobnosti = Convert.ToInt32(data.Rows[0]["id_okruh_pusobnosti"]);
                    IdAplikace = Convert.ToInt32(data.Rows[0]["id_aplikace"]);
                    // A NULL column skips the setter, so the field stays null and the server-date
                    // substitution of PlatnostOd does not apply.
                    if (!Convert.IsDBNull(data.Rows[0]["platnost_od"]))
                    {
                        PlatnostOd = Convert.ToDateTime(data.Rows[0]["platnost_od"]);
                    }
                    // Convert.ToString turns a DBNull reason into an empty string.
                    DuvodOd = Convert.ToString(data.Rows[0]["duvod_od"]);
                    if (!Convert.IsDBNull(data.Rows[0]["platnost_do"]))
                    {
                        PlatnostDo = Convert.ToDateTime(data.Rows[0]["platnost_do"]);
                    }
                    DuvodDo = Convert.ToString(data.Rows[0]["duvod_do"]);
                    // Set last so that the setter calls above queue no audit entries.
                    _prvotniNaplneni = true;
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky interních rolí", ex);
            }
        }

        /// <summary>
        /// Creates an unsaved role; its first Ulozit inserts a row.
        /// </summary>
        public InterniRole()
        {

        }

    }

}

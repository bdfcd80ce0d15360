/*
 * Represents one user access record in the idm_uzivatel table, linking an employee to an Ais with
 * an admin flag, a validity period and reasons. The constructors read a row through FillObject,
 * which assigns the fields through the property setters and only then sets _prvotniNaplneni, so
 * later setter changes queue AuditLog entries. Ulozit checks the session permission and then
 * either inserts the record and writes a creation log, or updates it and flushes the queued
 * entries. Zneplatnit ends validity by moving PlatnostDo to the day before the server date and
 * saving, and Smazat deletes the row. The Ais and Zamestnanec objects are loaded lazily from their
 * ids.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core;
using Syvafen.Core.Data;
using static Syvafen.Core.Data.SQLConfig;
using Syvafen.Core.Exceptions;
using Syvafen.Core.Business;
using Syvafen.IDM.Data;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Business {
    public class Uzivatel
    {
        private Ais _ais;
        private Zamestnanec _zamestnanec;
        private InterniRole _interniRole;
        /// <summary>
        /// Defaults.DefaultInt marks a record not yet stored; Existuje, Ulozit and Smazat all
        /// branch on it, and Ulozit replaces it with the identity returned by the INSERT.
        /// </summary>
        internal int _idUzivatel = Defaults.DefaultInt;
        private int _idAis;
        private int _idZamestnanec;
        private bool _jeAdmin;
        /// <summary>
        /// Changes recorded by the setters after the initial load, waiting to be written by the
        /// update branch of Ulozit.
        /// </summary>
        private List<AuditLog> _auditChanges = new List<AuditLog>();
        private DateTime? _platnostOd;
        private DateTime? _platnostDo;
        private string _duvodOd;
        private string _duvodDo;
        private string _nazevInterniRole;
        /// <summary>
        /// Stays false while FillObject runs, so assigning loaded values through the setters queues
        /// no audit entries; a record built with the parameterless constructor never sets it, so
        /// its changes are not audited.
        /// </summary>
        private bool _prvotniNaplneni;

        public int IdUzivatel
        {
            get { return _idUzivatel; }
        }

        public int IdAIS
        {
            get { return _idAis; }
            // Does nothing when the value is unchanged; otherwise it records old and new ids as
            // strings, but only for a loaded record.
            set
            {
                if (_idAis != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.IDM_Uzivatel, Properties.Resources.AgendovyIS,
                            Convert.ToString(_idAis), Convert.ToString(value)));
                    }
                    _idAis = value;
                }
            }
        }

        /// <summary>
        /// Cached Ais rebuilt whenever the cached object's id no longer matches IdAIS, so after
        /// changing IdAIS from 3 to 5 the next read builds new Ais(5).
        /// </summary>
        public Ais Ais
        {
            get
            {
                if (_ais == null)
                {
                    _ais = new Ais(IdAIS);
                }
                if (_ais.IdAis != IdAIS)
                {
                    _ais = new Ais(IdAIS);
                }
                return _ais;
            }
        }


        public int IdZamestnanec
        {
            get { return _idZamestnanec; }
            set
            {
                if (_idZamestnanec != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.IDM_Uzivatel, Properties.Resources.Zamestnanec,
                            Convert.ToString(_idZamestnanec), Convert.ToString(value)));
                    }
                    _idZamestnanec = value;
                }
            }
        }

        /// <summary>
        /// Same lazy cache as Ais, keyed on IdZamestnanec.
        /// </summary>
        public Zamestnanec Zamestnanec
        {
            get
            {
                if (_zamestnanec == null)
                {
                    _zamestnanec = new Zamestnanec(IdZamestnanec);
                }
                if (_zamestnanec.IdZamestnanec != IdZamestnanec)
                {
                    _zamestnanec = new Zamestnanec(IdZamestnanec);
                }
                return _zamestnanec;
            }
        }

        public bool JeAdmin
        {
            get { return _jeAdmin; }
            set
            {
                if (_jeAdmin != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.IDM_Uzivatel, Properties.Resources.DetailUzivatelJeAdmin,
                            Convert.ToString(_jeAdmin), Convert.ToString(value)));
                    }
                    _jeAdmin = value;
                }
            }
        }

        public InterniRole InterniRole { get; set; }

        public string NazevInterniRole
        {
            get { return _nazevInterniRole; }
            set { _nazevInterniRole = value; }
        }

        /// <summary>
        /// A null value is replaced by the current server date, so every assignment leaves a
        /// non-null value; the audit entry stores the old value as a short date and the new one
        /// with the full ToString.
        /// </summary>
        public DateTime? PlatnostOd
        {
            get { return _platnostOd; }
            set
            {
                DataConnector dataConnector = DataConnector.GetInstance(enUloziste.ADO);
                DateTime? tmpPlatnostOd = value ?? dataConnector.getServerDate();

                if (_platnostOd != tmpPlatnostOd)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.IDM_Uzivatel, Properties.Resources.DetailPlatnostOd,
                            _platnostOd.Value.ToShortDateString(), tmpPlatnostOd.Value.ToString()));
                    }

                    _platnostOd = tmpPlatnostOd;
                }


            }
        }

        /// <summary>
        /// A null value is replaced by Defaults.DefaultDatetime rather than kept as null, so the
        /// comparison and audit work on that stored value.
        /// </summary>
        public DateTime? PlatnostDo
        {
            get { return _platnostDo; }
            set
            {
                DateTime? tmpPlatnostDo = value ?? Defaults.DefaultDatetime;

                if (_platnostDo != tmpPlatnostDo)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.IDM_Uzivatel, Properties.Resources.DetailPlatnostDo,
                            _platnostDo.Value.ToShortDateString(), tmpPlatnostDo.Value.ToString()));
                    }

                    _platnostDo = tmpPlatnostDo;
                }

            }
        }

        public string DuvodOd
        {
            get { return _duvodOd; }
            set
            {
                if (_duvodOd != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.IDM_Uzivatel, Properties.Resources.DetailDuvodOd,
                            _duvodOd, value));
                    }
                    _duvodOd = value;
                }
            }
        }

        public string DuvodDo
        {
            get { return _duvodDo; }
            set
            {
                if (_duvodDo != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(new AuditLog(_idUzivatel, enTrida.IDM_Uzivatel, Properties.Resources.DetailDuvodDo,
                            _duvodDo, value));
                    }
                    _duvodDo = value;
                }
            }
        }

        /// <summary>
        /// True only when PlatnostOd &lt;= server date &lt;= PlatnostDo, with both bounds
        /// inclusive; a null bound makes the lifted comparison false. For example, PlatnostDo set
        /// to yesterday by Zneplatnit gives false.
        /// </summary>
        public bool JeAktualnePlatny
        {
            get
            {
                DateTime serverDate = DataConnector.GetInstance(enUloziste.ADO).getServerDate();

                if (PlatnostOd <= serverDate)
                {
                    if (PlatnostDo >= serverDate)
                    {
                        return true;
                    }
                }
                return false;
            }
        }

        /// <summary>
        /// Leaves _idUzivatel at the default, so the first Ulozit takes the INSERT branch.
        /// </summary>
        public Uzivatel()
        {
        }

        /// <summary>
        /// If no row is found the object keeps its defaults and Existuje returns false.
        /// </summary>
        public Uzivatel(int userId)
        {
            UzivatelData uzivatelData = new UzivatelData();
            DataRow userdataRow = uzivatelData.FindById(userId);
            if (userdataRow != null)
            {
                FillObject(userdataRow);
            }
        }

        public Uzivatel(DataRow dataRow)
        {
            FillObject(dataRow);
        }

        /// <summary>
        /// The id is assigned directly, since IdUzivatel has no setter, and the other columns go
        /// through the setters, which also apply their null substitutions, such as the server date
        /// for an empty platnost_od. The flag is set last to start audit tracking.
        /// </summary>
        private void FillObject(DataRow dataRow)
        {
            _idUzivatel = Convert.ToInt32(dataRow["id_uzivatel"]);
            IdAIS = Convert.ToInt32(dataRow["id_ais"]);
            IdZamestnanec = Convert.ToInt32(dataRow["id_zamestnanec"]);
            JeAdmin = Convert.ToBoolean(dataRow["je_admin"]);
            PlatnostOd = DAKonverze.ToDateTime(dataRow["platnost_od"]);
            PlatnostDo = DAKonverze.ToDateTime(dataRow["platnost_do"]);
            DuvodOd = DAKonverze.ToString(dataRow["duvod_od"]);
            DuvodDo = DAKonverze.ToString(dataRow["duvod_do"]);
            _prvotniNaplneni = true;
        }

        /// <summary>
        /// Loads idm_uzivatel rows for this employee and Ais, then loads each one as a full
        /// Uzivatel. It throws if any of them other than this record is currently valid, which
        /// blocks a second active access for the same pair.
        /// </summary>
        private void zkontrolujJestliLzeUlozit()
        {
            var dataConnector = DataConnector.GetInstance(enUloziste.ADO);

            OleDbCommand command = dataConnector.GetNewCommand();
            command.CommandType = CommandType.Text;
            command.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = IdZamestnanec;
            command.Parameters.Add("@idAis", OleDbType.Integer).Value = IdAIS;
            command.CommandText =
                "select id_uzivatel from idm_uzivatel where id_zamestnanec = ? AND id_ais = ? AND platnost_do <= ? AND platnost_od >= ?";


            DataTable dataTable = dataConnector.GetData(command);



            if (dataTable.Rows.Count > 0)
            {
                for (int i = 0; i < dataTable.Rows.Count; i++)
                {
                    var existujici = new Uzivatel(Convert.ToInt32(dataTable.Rows[i]["id_uzivatel"]));
                    if (existujici.JeAktualnePlatny == true && existujici.IdUzivatel != IdUzivatel)
                    {
                        throw new DataException("Nelze vytvořit uživatelský přístup, protože takovýto přístup již existuje.");
                    }

                }
            }
        }


        /// <summary>
        /// True once the record has an id from the database, either loaded or assigned by an
        /// INSERT.
        /// </summary>
        public bool Existuje()
        {
            if (_idUzivatel == Defaults.DefaultInt)
            {
                return false;
            }
            return true;
        }

        /// <summary>
        /// One day before the server date puts PlatnostDo below the current date, so
        /// JeAktualnePlatny turns false. On a loaded record the change is queued for audit and
        /// written by Ulozit.
        /// </summary>
        public void Zneplatnit()
        {
            DataConnector dataConnector = DataConnector.GetInstance(enUloziste.ADO);

            PlatnostDo = dataConnector.getServerDate().AddDays(-1);
            Ulozit();
        }

        /// <summary>
        /// Requires the active session to hold permission for function 102. That refusal and any
        /// database error are rethrown as a DataException with the save message and the original as
        /// the inner exception.
        /// </summary>
        public void Ulozit()
        {
            try
            {
                if (!Syvafen.Core.Data.Instance.ActiveSession.JeOpravnenProFunkci(102))
                {

                    throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");
                }


                var dataConnector = DataConnector.GetInstance(enUloziste.ADO);

                OleDbCommand command = dataConnector.GetNewCommand();
                command.CommandType = CommandType.Text;
                // OleDb binds parameters by position, so this order must match the order of the ?
                // placeholders in both the INSERT and the UPDATE.
                command.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = IdZamestnanec;
                command.Parameters.Add("@idAis", OleDbType.Integer).Value = IdAIS;
                command.Parameters.Add("@jeAdmin", OleDbType.Boolean).Value = JeAdmin;
                command.Parameters.Add("@platnostOd", OleDbType.Date).Value = (object)PlatnostOd ?? DBNull.Value;
                command.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = (object)DuvodOd ?? DBNull.Value;
                command.Parameters.Add("@platnostDo", OleDbType.Date).Value = (object)PlatnostDo ?? DBNull.Value;
                command.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = (object)DuvodDo ?? DBNull.Value;



                // Inserting stores the new identity in _idUzivatel, so a later Ulozit on the same
                // object updates instead of inserting again. A single creation log is written in
                // place of per-field entries.
                if (_idUzivatel == Defaults.DefaultInt)
                {
                    command.CommandText = "INSERT INTO idm_uzivatel (id_zamestnanec, id_ais, je_admin, platnost_od,duvod_od,platnost_do,duvod_do) Values (?, ?, ?, ?, ?, ?, ?)";

                    _idUzivatel = dataConnector.GetIdentity(command);

                    var userLog = new AuditLog(_idUzivatel, enTrida.IDM_Uzivatel, "Založení záznamu", "-", "-");
                    userLog.Ulozit();
                }
                else
                {

                    // Added after the seven column parameters because it binds to the final
                    // placeholder in the WHERE clause.
                    command.Parameters.Add("@idUzivatel", OleDbType.Integer).Value = _idUzivatel;
                    command.CommandText =
                        "UPDATE idm_uzivatel SET id_zamestnanec=?, id_ais=?, je_admin=?,platnost_od=?,duvod_od=?,platnost_do=?,duvod_do=? WHERE id_uzivatel=?";

                    dataConnector.ExecuteNonQuery(command);

                    // Audit entries are written only after the UPDATE has executed. The list is
                    // cleared afterwards, so each entry is written once.
                    foreach (var item in _auditChanges)
                    {
                        item.Ulozit();
                    }
                    _auditChanges.Clear();

                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při ukládání dat do tabulky uživatelů", ex);
            }
        }

        /// <summary>
        /// Does nothing for an object with no stored id. Database errors are wrapped in a
        /// DataException with the delete message.
        /// </summary>
        public void Smazat()
        {
            if (_idUzivatel != Defaults.DefaultInt)
            {
                try
                {
                    var dataConnector = DataConnector.GetInstance(enUloziste.ADO);

                    OleDbCommand command = dataConnector.GetNewCommand();
                    command.CommandType = CommandType.Text;
                    command.Parameters.Add("@idUzivatel", OleDbType.Integer).Value = _idUzivatel;
                    command.CommandText =
                        "DELETE FROM idm_uzivatel WHERE id_uzivatel=?";


                    dataConnector.ExecuteNonQuery(command);
                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při mazání dat tabulky uživatelů", ex);
                }
            }
        }

        public override string ToString()
        {
            // Reading Zamestnanec here may load the employee from its id the first time it is
            // used.
            return Zamestnanec.ADUzivatel.CelyLogin;
        }
    }
}

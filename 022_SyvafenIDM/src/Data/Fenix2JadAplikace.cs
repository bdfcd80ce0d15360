/*
 * Represents one row of the jad_f2_aplikace table and writes it back. The DataRow constructor
 * fills the fields through the property setters while auditing is still off, then turns auditing
 * on. After that, edits to name, type or validity dates each queue an AuditLog with the old and
 * new value. UlozitNovyZaznam inserts the row, takes its identity and writes a creation audit.
 * Ulozit updates the row and only then writes and empties the queued audits. Zneplatnit ends
 * validity by moving PlatnostDo back a day and saving. Every write first checks the session right
 * for function 402.
 */
#region

using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.DAHelper;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;
using Syvafen.Core.InstanceService;
using Syvafen.Core.InstanceService.Paging;
using Syvafen.Core.Misc;
using Syvafen.Core.UObjList;
using Syvafen.IDM.InstanceService;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;

#endregion

namespace Syvafen.IDM.Data
{
    public class Fenix2JadAplikace
    {
        protected int _idAplikace;
        protected string _nazev = string.Empty;
        protected DateTime? _platnostDo;
        protected DateTime? _platnostOd;
        protected int _typ;
        protected Guid? _uidAplikace = Guid.Empty;
        private bool _akceOk;
        /// <summary>
        /// Changes waiting to be written. Ulozit saves them after its UPDATE succeeds.
        /// UlozitNovyZaznam neither writes nor clears them.
        /// </summary>
        private readonly List<AuditLog> _auditChanges = new List<AuditLog>();
        /// <summary>
        /// Gate for change auditing. It stays false while FillObject assigns the loaded values, so
        /// loading queues nothing. Only FillObject sets it, so instances built by the other
        /// constructors never queue audits.
        /// </summary>
        private bool _prvotniNaplneni;

        /// <summary>
        /// Taken once in FillObject for the loaded type. JeZarazenaDoFenixu reports whether it is
        /// above zero and does not refresh it.
        /// </summary>
        private int _pocetPouziti;

        public Fenix2JadAplikace()
        {
        }

        public Fenix2JadAplikace(int id)
        {
        }


        public Fenix2JadAplikace(DataRow dr)
        {
            FillObject(dr);
        }

        #region Vnitřní metody


        /// <summary>
        /// Reads the columns by name and assigns them through the setters before the audit gate
        /// opens. The dates come from Convert.ToDateTime and so are never null here, which means
        /// the setters do not fall back to the server date. Each call also makes one call to
        /// Fenix2AplikaceData.PocetInternichAplikaciZarazenychPodleTypu for the row's type.
        /// </summary>
        private void FillObject(DataRow dataRow)
        {
            IdAplikace = Convert.ToInt32(dataRow["id_aplikace"]);
            Nazev = Convert.ToString(dataRow["nazev"]).Trim();
            UidAplikace = DAKonverze.ToGUID(dataRow["uid_aplikace"]);
            // The type is read as a 16-bit value and widened to int by the setter.
            Typ = Convert.ToInt16(dataRow["typ"]);
            PlatnostOd = Convert.ToDateTime(dataRow["platnost_od"]);
            PlatnostDo = Convert.ToDateTime(dataRow["platnost_do"]);
            _pocetPouziti = Fenix2AplikaceData.PocetInternichAplikaciZarazenychPodleTypu(Typ, false);

            _prvotniNaplneni = true;
        }

        #endregion

        #region Vlastnosti

        public int IdAplikace
        {
            get => _idAplikace;
            set => _idAplikace = value;
        }

        public string Nazev
        {
            get => _nazev;
            set
            {
                // Assigning the current value does nothing, so no audit is queued for it.
                if (_nazev != value)
                {
                    if (_prvotniNaplneni)
                    {
                        _auditChanges.Add(
                            new AuditLog(_idAplikace, enTrida.IDM_INTERNI_APLIKACE, "Název", _nazev, value));
                    }

                    _nazev = value;
                }
            }
        }


        public DateTime? PlatnostDo
        {
            get => _platnostDo;
            set
            {
                var dc = DataConnector.GetInstance();
                // A null argument is replaced by the server's current date, so this setter never
                // stores null. For example, assigning null to a loaded record whose end date is
                // not today stores today and queues a change from the old date to today.
                DateTime? platnostDoValue = value ?? dc.getServerDate();
                if (_platnostDo != platnostDoValue)
                {
                    // Both dates are stored in the audit as short date strings, so only the date
                    // part is recorded.
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.IDM_INTERNI_APLIKACE, "Platnost do",
                            _platnostDo.Value.ToShortDateString(),
                            platnostDoValue.Value.ToShortDateString()));
                    _platnostDo = platnostDoValue;
                }
            }
        }


        public DateTime? PlatnostOd
        {
            get => _platnostOd;
            set
            {
                var dc = DataConnector.GetInstance();
                // Same null rule as PlatnostDo: a missing start date falls back to the server
                // date.
                DateTime? platnostOdValue = value ?? dc.getServerDate();
                if (_platnostOd != platnostOdValue)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_idAplikace, enTrida.IDM_INTERNI_APLIKACE, "Platnost od",
                            _platnostOd.Value.ToShortDateString(),
                            platnostOdValue.Value.ToShortDateString()));
                    _platnostOd = platnostOdValue;
                }
            }
        }


        public int Typ
        {
            get => _typ;
            set
            {
                if (_typ != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(
                            new AuditLog(_idAplikace, enTrida.IDM_INTERNI_APLIKACE, "Typ aplikace", _typ.ToString(),
                                value.ToString()));
                    _typ = value;
                }
            }
        }


        public Guid? UidAplikace
        {
            get => _uidAplikace;
            set => _uidAplikace = value;
        }

        /// <summary>
        /// Compares against the server's date and time with inclusive bounds: valid when PlatnostOd
        /// &lt;= now &lt;= PlatnostDo. A null bound makes the lifted comparison false, so such a
        /// record counts as not valid.
        /// </summary>
        public bool JeAktualnePlatny
        {
            get
            {
                var serverTime = DataConnector.GetInstance().getServerDateTime();

                if (PlatnostOd <= serverTime && PlatnostDo >= serverTime)
                {
                    return true;
                }

                return false;
            }
        }

        public bool JeZarazenaDoFenixu
        {
            // The setter discards its value; the flag follows only the count taken at load.
            get => _pocetPouziti > 0;

            set { }
        }

        /// <summary>
        /// Outcome of the last write. Each saving method clears it first and sets it only after all
        /// of its steps succeed.
        /// </summary>
        public bool akceOk
        {
            get => _akceOk;
            set => _akceOk = value;
        }

        #endregion

        #region Statické metody


        /// <summary>
        /// Reads MAX(id_aplikace) through the connector's scalar call, with no parameters.
        /// </summary>
        public static int ZiskatMaximalniHodnotuIdAplikace()
        {
            var dc = DataConnector.GetInstance();
            OleDbCommand dcmd;
            dcmd = dc.GetNewCommand();
            dcmd.CommandType = CommandType.Text;
            var sqlString = "SELECT MAX(id_aplikace) FROM jad_f2_aplikace";
            try
            {
                dcmd.CommandText = sqlString;
            }
            catch (Exception e)
            {
                throw new DataException(
                    "Chyba při získání hodnoty ID z tabulky jad_f2_aplikace ", e);
            }

            // On an empty table, where MAX yields no value, 0 is returned.
            return dc.GetScalar(dcmd).GetValueOrDefault();
        }

        #endregion

        #region Metody pro práci s databází

        // Uloží instanci dané třídy do databáze do tabulky internich aplikaci.
        public void UlozitNovyZaznam()
        {
            // Cleared first, so a failure at any later step leaves it false for the caller.
            _akceOk = false;

            try
            {
                // The right is checked inside the try, so a refusal reaches the caller wrapped in
                // the outer DataException.
                if (!Instance.ActiveSession.JeOpravnenProFunkci(402))
                {
                    throw new DataException(
                        "Nemáte dostatečná oprávnění k provedení této operace.");
                }

                var dc = DataConnector.GetInstance();
                var dcmd = dc.GetNewCommand();
                dcmd.CommandType = CommandType.Text;
                // A new GUID is made for every insert and is written only to the row's
                // uid_aplikace column.
                var uidAplikace = Guid.NewGuid();
                // parametry aplikace
                dcmd.Parameters.Add("@uidAplikace", OleDbType.Guid).Value = uidAplikace;
                dcmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = _nazev;
                dcmd.Parameters.Add("@typ", OleDbType.Integer).Value = _typ;
                // OleDb binds ? placeholders by position, not by name. These Add calls must
                // therefore stay in the order of the INSERT column list.
                dcmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = _platnostOd;
                dcmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = _platnostDo;

                // insert nové Aplikace
                dcmd.CommandText =
                    "INSERT INTO jad_f2_aplikace (uid_aplikace, nazev, typ, platnost_od, platnost_do) VALUES (?, ?, ?, ?, ?)";
                // The new row's identity is stored before the audit is created, so the creation
                // record refers to the new id.
                _idAplikace = dc.GetIdentity(dcmd);

                #region Snapshot Audit

                new AuditLog(_idAplikace, enTrida.IDM_INTERNI_APLIKACE, "Založení záznamu", "-",
                    "-").Ulozit();

                #endregion
                _akceOk = true;
            }
            catch (Exception e)
            {
                _akceOk = false;
                throw new DataException(
                    "Chyba při ukládání dat do tabulky jad_f2_aplikace ", e);
            }
        }


        // Změní instanci dané třídy v databázi.
        public void Ulozit()
        {
            _akceOk = false;

            try
            {
                if (!Instance.ActiveSession.JeOpravnenProFunkci(402))
                {
                    throw new DataException(
                        "Nemáte dostatečná oprávnění k provedení této operace.");
                }

                var dc = DataConnector.GetInstance();
                var dcmd = dc.GetNewCommand();
                dcmd.CommandType = CommandType.Text;

                // parametry aplikace
                dcmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = Nazev;
                dcmd.Parameters.Add("@typ", OleDbType.Integer).Value = Typ;
                dcmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = PlatnostOd;
                dcmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = PlatnostDo;
                // Added last because the WHERE placeholder is the fifth ? in the UPDATE.
                dcmd.Parameters.Add("@idAplikace", OleDbType.Integer).Value = _idAplikace;

                //update aplikace
                dcmd.CommandText =
                    "UPDATE jad_f2_aplikace SET  nazev=?, typ=?, platnost_od=?, platnost_do=? WHERE id_aplikace=?";
                dc.ExecuteNonQuery(dcmd);

                // Queued audits are written only after the update succeeds; the list is then
                // cleared, so a second save does not write them again.
                foreach (var audit in _auditChanges)
                {
                    audit.Ulozit();
                }

                _auditChanges.Clear();


                _akceOk = true;
            }
            catch (Exception e)
            {
                throw new DataException(
                    "Chyba při ukládání dat do tabulky interních aplikací jad_f2_aplikace", e);
            }
        }

        public void Zneplatnit()
        {
            _akceOk = false;

            var dc = DataConnector.GetInstance();
            // The end date is set through the property, so a loaded object queues a "Platnost do"
            // audit that Ulozit then writes. With server day D the record ends on D-1, and
            // JeAktualnePlatny becomes false.
            PlatnostDo = dc.getServerDate().AddDays(-1);
            Ulozit();
        }



        #endregion
    }
}

/*
 * Loads, saves, invalidates and deletes one row of idm_ors_adresa, and keeps a per-field audit
 * trail of edits. The id constructor reads the row through DataConnector.GetInstance() and fills
 * the properties through their setters. Only after that does it switch auditing on, so each later
 * change of a logged property queues one AuditLog entry holding the old and new text. Ulozit
 * checks the RIS_SPRAVA permission, then inserts when there is no key yet or updates by key, and
 * it writes the queued entries only after an update. Zneplatnit ends validity by moving PlatnostDo
 * and saving, and JeAktualnePlatny compares the validity interval with the server clock.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using static Syvafen.Core.Defaults;
using Syvafen.Core.Enumy;
using Syvafen.Core.Exceptions;
using Syvafen.ORS.Properties;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.ORS.Business
{
    /// <summary>
    /// An instance made with the parameterless constructor has no key and auditing off, so its
    /// first Ulozit inserts.
    /// </summary>
    public class Adresa
    {
        /// <summary>
        /// DefaultInt means there is no row yet: Ulozit inserts and stores the new identity here,
        /// and Smazat does nothing. After a load or an insert this holds the key used by UPDATE,
        /// DELETE and every AuditLog entry.
        /// </summary>
        internal int _IdAdresa = DefaultInt;
        public int IdAdresa => _IdAdresa;

        #region Metody Ulozit, Smazat

        /// <summary>
        /// On server day D this sets PlatnostDo to D-1, so JeAktualnePlatny is false from D on,
        /// because D-1 &gt;= D fails. Saving goes through Ulozit, so the same permission check
        /// applies, and on a loaded object the changed date is queued and then written as an audit
        /// entry.
        /// </summary>
        public void Zneplatnit()
        {
            var DC = DataConnector.GetInstance();
            PlatnostDo = DC.getServerDate().AddDays(-1);
            Ulozit();
        }

        /// <summary>
        /// Every exception raised inside, the permission refusal included, reaches the caller
        /// wrapped in a DataException that carries the table message.
        /// </summary>
        public void Ulozit()
        {
            try
            {
                if (!Instance.ActiveSession.JeOpravnenProFunkci((int)enFunkce.RIS_SPRAVA))
                    throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");

                var DC = DataConnector.GetInstance();
                var cmd = DC.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                // OleDb binds the ? placeholders by position, not by name. The parameters must
                // therefore be added in the column order of both SQL texts.
                cmd.Parameters.Add("@okresNazev", OleDbType.VarChar).Value = OkresNazev;
                cmd.Parameters.Add("@castObceNazev", OleDbType.VarChar).Value = CastObceNazev;
                cmd.Parameters.Add("@postaNazev", OleDbType.VarChar).Value = PostaNazev;
                cmd.Parameters.Add("@uliceNazev", OleDbType.VarChar).Value = UliceNazev;
                cmd.Parameters.Add("@obecNazev", OleDbType.VarChar).Value = ObecNazev;
                cmd.Parameters.Add("@cisloDomovni", OleDbType.SmallInt).Value = CisloDomovni;
                cmd.Parameters.Add("@typCislaDomovniho", OleDbType.VarChar).Value = TypCislaDomovniho;
                cmd.Parameters.Add("@cisloOrientacniHodnota", OleDbType.SmallInt).Value = CisloOrientacniHodnota;
                cmd.Parameters.Add("@cisloOrientacniPismeno", OleDbType.Char).Value = CisloOrientacniPismeno;
                cmd.Parameters.Add("@psc", OleDbType.Integer).Value = Psc;
                cmd.Parameters.Add("@momcNazev", OleDbType.VarChar).Value = MomcNazev;
                cmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = PlatnostOd;
                cmd.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = DuvodOd;
                cmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = PlatnostDo;
                cmd.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = DuvodDo;
                // OleDb does not send a null Value as SQL NULL, so null properties are replaced by
                // DBNull.Value. CisloDomovni is a plain short and never null, so an unset house
                // number is written as 0.
                foreach (OleDbParameter par in cmd.Parameters)
                {
                    if (par.Value == null) { par.Value = DBNull.Value; }
                }

                if (_IdAdresa == DefaultInt)
                {
                    cmd.CommandText =
                    "INSERT INTO idm_ors_adresa (okres_nazev, cast_obce_nazev, posta_nazev, ulice_nazev, obec_nazev, cislo_domovni, typ_cisla_domovniho, " +
                    " cislo_orientacni_hodnota, cislo_orientacni_pismeno, psc, momc_nazev, platnost_od, duvod_od, platnost_do, duvod_do)" +
                    " Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
                    // The returned identity becomes the key, so a second Ulozit on the same object
                    // updates that row instead of inserting again. Queued audit entries are not
                    // written on this path.
                    _IdAdresa = DC.GetIdentity(cmd);
                }
                else
                {
                    // Added after the fifteen value parameters so that it binds to the last ?, the
                    // one in WHERE id_adresa.
                    cmd.Parameters.Add("@adresaId", OleDbType.Integer).Value = _IdAdresa;
                    cmd.CommandText =
                        "UPDATE idm_ors_adresa SET " +
                        " okres_nazev=?, cast_obce_nazev=?, posta_nazev=?, ulice_nazev=?, obec_nazev=?, cislo_domovni=?, typ_cisla_domovniho=?, " +
                        " cislo_orientacni_hodnota=?, cislo_orientacni_pismeno=?, psc=?, momc_nazev=?, platnost_od=?, duvod_od=?, platnost_do=?, duvod_do=?  " +
                        "WHERE id_adresa=?";
                    DC.ExecuteNonQuery(cmd);
                    // Audit entries are written only after the UPDATE succeeds. The list is then
                    // cleared, so a second save of the same object does not write them again.
                    foreach (AuditLog log in _auditChanges)
                        log.Ulozit();
                    _auditChanges.Clear();
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při ukládání dat do tabulky adres ", ex);
            }
        }

        /// <summary>
        /// Does nothing for an object that was never loaded or inserted. It removes only the row;
        /// the object keeps its key and values.
        /// </summary>
        public void Smazat()
        {
            if (_IdAdresa != DefaultInt)
            {
                try
                {
                    if (!Instance.ActiveSession.JeOpravnenProFunkci((int)enFunkce.RIS_SPRAVA))
                        throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");

                    var DC = DataConnector.GetInstance();
                    var cmd = DC.GetNewCommand();
                    cmd.CommandType = CommandType.Text;
                    cmd.Parameters.Add("@adresaId", OleDbType.Integer).Value = _IdAdresa;
                    cmd.CommandText = @"DELETE FROM idm_ors_adresa WHERE id_adresa=?";
                    DC.ExecuteNonQuery(cmd);
                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při mazání dat tabulky adres ", ex);
                };
            }
        }

        #endregion

        #region Logged atributy

        /// <summary>
        /// Stays false while the id constructor assigns the loaded values, so loading queues no
        /// audit entries. It turns true only when exactly one row was found, so objects made with
        /// the parameterless constructor never audit.
        /// </summary>
        private bool _prvotniNaplneni = false;
        /// <summary>
        /// Pending entries, one per real change and in the order of change. Only the UPDATE branch
        /// of Ulozit writes and empties this list.
        /// </summary>
        private List<AuditLog> _auditChanges = new List<AuditLog>();

        private string _okresNazev;
        public string OkresNazev
        {
            get { return _okresNazev; }
            set
            {
                // Every logged setter follows this pattern: an equal value is ignored, otherwise
                // an old/new entry is queued when auditing is on. Changing A to B and then B to C
                // queues two entries, not one.
                if (_okresNazev != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailAdresaOkres, _okresNazev, value));
                    _okresNazev = value;
                }
            }
        }

        private string _castObceNazev;
        public string CastObceNazev
        {
            get { return _castObceNazev; }
            set
            {
                if (_castObceNazev != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailAdresaCastObce, _castObceNazev, value));
                    _castObceNazev = value;
                }
            }
        }

        private string _postaNazev;
        public string PostaNazev
        {
            get { return _postaNazev; }
            set
            {
                if (_postaNazev != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailAdresaPosta, _postaNazev, value));
                    _postaNazev = value;
                }
            }
        }

        private string _uliceNazev;
        public string UliceNazev
        {
            get { return _uliceNazev; }
            set
            {
                if (_uliceNazev != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailAdresaUlice, _uliceNazev, value));
                    _uliceNazev = value;
                }
            }
        }

        private string _obecNazev;
        public string ObecNazev
        {
            get { return _obecNazev; }
            set
            {
                if (_obecNazev != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailAdresaObec, _obecNazev, value));
                    _obecNazev = value;
                }
            }
        }

        private short _cisloDomovni;
        public short CisloDomovni
        {
            get { return _cisloDomovni; }
            set
            {
                if (_cisloDomovni != value)
                {
                    // Numbers are turned into text for the log because AuditLog is given the old
                    // and new values as strings.
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailAdresaCisloDomovni, Convert.ToString(_cisloDomovni), Convert.ToString(value)));
                    _cisloDomovni = value;
                }
            }
        }

        private string _typCislaDomovniho;
        public string TypCislaDomovniho
        {
            get { return _typCislaDomovniho; }
            set
            {
                if (_typCislaDomovniho != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailAdresaTypCislaDomovniho, _typCislaDomovniho, value));
                    _typCislaDomovniho = value;
                }
            }
        }

        private short? _cisloOrientacniHodnota;
        public short? CisloOrientacniHodnota
        {
            get { return _cisloOrientacniHodnota; }
            set
            {
                if (_cisloOrientacniHodnota != value)
                {
                    // Convert.ToString turns a null nullable into an empty string, so setting the
                    // value from null to 5 logs an empty old value and the new value 5.
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailAdresaCisloOrientacniHodnota, Convert.ToString(_cisloOrientacniHodnota), Convert.ToString(value)));
                    _cisloOrientacniHodnota = value;
                }
            }
        }

        private char? _cisloOrientacniPismeno;
        public char? CisloOrientacniPismeno
        {
            get { return _cisloOrientacniPismeno; }
            set
            {
                if (_cisloOrientacniPismeno != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailAdresaCisloOrientacniPísmeno, Convert.ToString(_cisloOrientacniPismeno), Convert.ToString(value)));
                    _cisloOrientacniPismeno = value;
                }
            }
        }

        private int? _psc;
        public int? Psc
        {
            get { return _psc; }
            set
            {
                if (_psc != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailAdresaPSC, Convert.ToString(_psc), Convert.ToString(value)));
                    _psc = value;
                }
            }
        }

        private string _momcNazev;
        public string MomcNazev
        {
            get { return _momcNazev; }
            set
            {
                if (_momcNazev != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailAdresaMomc, _momcNazev, value));
                    _momcNazev = value;
                }
            }
        }        

        private DateTime? _platnostOd;
        public DateTime? PlatnostOd
        {
            get { return _platnostOd; }
            set
            {
                // Null is replaced by the server's current date before the comparison, so no
                // assignment leaves this null. Assigning null to a loaded object logs its old date
                // against today's date when the two differ.
                if (value == null) value = DataConnector.GetInstance().getServerDate();
                if (_platnostOd != value)
                {
                    // Only the short date text in the current culture is logged. A change in the
                    // time of day alone still queues an entry whose old and new text look the
                    // same.
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), value.Value.ToShortDateString()));
                    _platnostOd = value;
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
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailDuvodOd, _duvodOd, value));
                    _duvodOd = value;
                }
            }
        }

        private DateTime? _platnostDo;
        public DateTime? PlatnostDo
        {
            get { return _platnostDo; }
            set
            {
                // Unlike PlatnostOd, null maps to DefaultDatetime and not to the server date.
                if (value == null) value = DefaultDatetime;
                if (_platnostDo != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailPlatnostDo, _platnostDo.Value.ToShortDateString(), value.Value.ToShortDateString()));
                    _platnostDo = value;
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
                        _auditChanges.Add(new AuditLog(_IdAdresa, enTrida.ADRESY, Resources.DetailDuvodDo, _duvodDo, value));
                    _duvodDo = value;
                }
            }
        }

        /// <summary>
        /// True when the server time falls inside the closed interval from PlatnostOd to
        /// PlatnostDo, whose whole day counts. It asks the server each time it is read. Any
        /// comparison with a null date is false.
        /// </summary>
        public bool JeAktualnePlatny
        {
            get
            {
                // Example: at 15:00 on server day D with PlatnostDo at midnight of D, D >= D holds
                // and the result is true. With PlatnostDo at D-1 the result is false.
                DateTime dbTime = DataConnector.GetInstance().getServerDateTime();
                if (PlatnostOd <= dbTime)
                    if (PlatnostDo >= dbTime.Date)
                        return true;
                return false;
            }
        }

        /// <summary>
        /// Plain text that is never audited. Only the id constructor fills it, and editing the
        /// address parts later does not rebuild it.
        /// </summary>
        public string TextAdresy { get; set; }

        #endregion

        #region Konstruktor

        /// <summary>
        /// If GetData returns anything other than exactly one row, the object stays unsaved with
        /// default values and auditing off, so a later Ulozit inserts a new row. Any failure is
        /// rethrown wrapped in a DataException.
        /// </summary>
        public Adresa(int id)
        {
            try
            {
                var DC = DataConnector.GetInstance();
                var cmd = DC.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                cmd.Parameters.Add("@idAdresa", OleDbType.Integer).Value = id;
                cmd.CommandText = "SELECT * from idm_ors_adresa WHERE id_adresa=?";

                var dt = DC.GetData(cmd);
                if (dt.Rows.Count == 1)
                {
                    _IdAdresa = id;
                    OkresNazev = DAKonverze.ToString(dt.Rows?[0]["okres_nazev"]);
                    CastObceNazev = DAKonverze.ToString(dt.Rows?[0]["cast_obce_nazev"]);
                    PostaNazev = DAKonverze.ToString(dt.Rows?[0]["posta_nazev"]);
                    UliceNazev = DAKonverze.ToString(dt.Rows?[0]["ulice_nazev"]);
                    ObecNazev = DAKonverze.ToString(dt.Rows?[0]["obec_nazev"]);
                    // A NULL house number becomes 0 because the property is not nullable.
                    CisloDomovni = DAKonverze.ToShort(dt.Rows?[0]["cislo_domovni"]) ?? 0;
                    TypCislaDomovniho = DAKonverze.ToString(dt.Rows?[0]["typ_cisla_domovniho"]);
                    CisloOrientacniHodnota = DAKonverze.ToShort(dt.Rows?[0]["cislo_orientacni_hodnota"]);
                    CisloOrientacniPismeno = DAKonverze.ToChar(dt.Rows?[0]["cislo_orientacni_pismeno"]);
                    Psc = DAKonverze.ToInt32(dt.Rows?[0]["psc"]);
                    MomcNazev = DAKonverze.ToString(dt.Rows?[0]["momc_nazev"]);
                    // A NULL date becomes DefaultDatetime here, before the setter runs, so the
                    // setter's server-date substitution never applies while loading.
                    PlatnostOd = DAKonverze.ToDateTime(dt.Rows?[0]["platnost_od"]) ?? DefaultDatetime;
                    PlatnostDo = DAKonverze.ToDateTime(dt.Rows?[0]["platnost_do"]) ?? DefaultDatetime;
                    DuvodOd = DAKonverze.ToString(dt.Rows?[0]["duvod_od"]);
                    DuvodDo = DAKonverze.ToString(dt.Rows?[0]["duvod_do"]);
                    // Example: ObecNazev A, UliceNazev B, CisloDomovni 12 and TypCislaDomovniho X
                    // give A,B,12/X. A null part leaves an empty slot between the separators.
                    TextAdresy = ObecNazev + "," + UliceNazev + "," + CisloDomovni + "/" + TypCislaDomovniho;
                    // Set last, so none of the assignments above queued audit entries.
                    _prvotniNaplneni = true;
                }
            }
            catch (Exception ex)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při výběru dat z tabulky adres ", ex);
            };
        }

        /// <summary>
        /// Creates an unsaved address with auditing off; set the properties and call Ulozit to
        /// insert it.
        /// </summary>
        public Adresa()
        {

        }
        #endregion
    }
}

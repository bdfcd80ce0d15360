/*
 * Maps one row of idm_ors_areal, which holds an OVM id, an address id, a name, a designation, a
 * description and a validity interval. It uses the same load, save, invalidate, delete and audit
 * scheme as Adresa. The id constructor reads the row and builds an Adresa to copy that address's
 * display text. It then fills the logged properties and turns auditing on. Ulozit checks the
 * RIS_SPRAVA permission and then inserts or updates by key, writing queued audit entries only
 * after an update.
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
    public class Areal
    {
        #region Unikátní klíč

        internal int _IdAreal = DefaultInt;
        public int IdAreal => _IdAreal;

        #endregion

        #region Provazby na jiné objekty

        /// <summary>
        /// Changes to the link ids are never audited. A NULL column loads as 0, and 0 is saved as
        /// 0, not NULL.
        /// </summary>
        public int IdOvm { get; set; }
        public int IdAdresa { get; set; }

        #endregion

        #region Nelogované propertisy

        /// <summary>
        /// The display text of the linked address, copied once by the id constructor. It is not
        /// updated when IdAdresa changes.
        /// </summary>
        internal string _textAdresa;
        
        #endregion

        #region Metody Ulozit, Smazat

        /// <summary>
        /// Sets PlatnostDo to the day before the server date and then saves. On server day D the
        /// object then reads as not valid, because D-1 is before D.
        /// </summary>
        public void Zneplatnit()
        {
            var DC = DataConnector.GetInstance();
            PlatnostDo = DC.getServerDate().AddDays(-1);
            Ulozit();
        }

        /// <summary>
        /// A permission refusal and any database error both reach the caller wrapped in one
        /// DataException.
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
                // OleDb binds ? by position, so these nine parameters must follow the column order
                // of both statements.
                cmd.Parameters.Add("@idOvm", OleDbType.Integer).Value = IdOvm;
                cmd.Parameters.Add("@idAdresa", OleDbType.Integer).Value = IdAdresa;
                cmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = Nazev;
                cmd.Parameters.Add("@oznaceni", OleDbType.VarChar).Value = Oznaceni;
                cmd.Parameters.Add("@popis", OleDbType.VarChar).Value = Popis;
                cmd.Parameters.Add("@platnostOd", OleDbType.Date).Value = PlatnostOd;
                cmd.Parameters.Add("@duvodOd", OleDbType.VarChar).Value = DuvodOd;
                cmd.Parameters.Add("@platnostDo", OleDbType.Date).Value = PlatnostDo;
                cmd.Parameters.Add("@duvodDo", OleDbType.VarChar).Value = DuvodDo;
                // Null Values are swapped for DBNull.Value so that OleDb sends SQL NULL. The two
                // ids are ints and are never null.
                foreach (OleDbParameter par in cmd.Parameters)
                {
                    if (par.Value == null) { par.Value = DBNull.Value; }
                }
                if (_IdAreal == DefaultInt)
                {
                    cmd.CommandText =
                    "INSERT INTO idm_ors_areal (id_ovm, id_adresa, nazev, oznaceni, popis, platnost_od, duvod_od, platnost_do, duvod_do)" +
                    " Values (?, ?, ?, ?, ?, ?, ?, ?, ?)";
                    // The new identity becomes the key, so the next Ulozit updates. Queued audit
                    // entries are not written on insert.
                    _IdAreal = DC.GetIdentity(cmd);
                }
                else
                {
                    // The tenth parameter, matching the ? in WHERE id_areal.
                    cmd.Parameters.Add("@arealId", OleDbType.Integer).Value = _IdAreal;
                    cmd.CommandText =
                        "UPDATE idm_ors_areal SET " +
                        " id_ovm=?, id_adresa=?, nazev=?, oznaceni=?, popis=?, platnost_od=?, duvod_od=?, platnost_do=?, duvod_do=?  " +
                        "WHERE id_areal=?";
                    DC.ExecuteNonQuery(cmd);
                    // Runs only after a successful UPDATE. The list is then cleared, so saving
                    // again does not write the entries again.
                    foreach (AuditLog log in _auditChanges)
                        log.Ulozit();
                    _auditChanges.Clear();
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při ukládání dat do tabulky areálů ", ex);
            }
        }

        /// <summary>
        /// Does nothing for an unsaved object. After the delete, the object keeps its key and
        /// values.
        /// </summary>
        public void Smazat()
        {
            if (_IdAreal != DefaultInt)
            {
                try
                {
                    if (!Instance.ActiveSession.JeOpravnenProFunkci((int)enFunkce.RIS_SPRAVA))
                        throw new DataException("Nemáte dostatečná oprávnění k provedení této operace.");

                    var DC = DataConnector.GetInstance();
                    var cmd = DC.GetNewCommand();
                    cmd.CommandType = CommandType.Text;
                    cmd.Parameters.Add("@arealId", OleDbType.Integer).Value = _IdAreal;
                    cmd.CommandText = @"DELETE FROM idm_ors_areal WHERE id_areal=?";
                    DC.ExecuteNonQuery(cmd);
                }
                catch (Exception ex)
                {
                    throw new DataException("Chyba při mazání dat tabulky areálů", ex);
                };
            }
        }

        #endregion

        #region Logged atributy

        /// <summary>
        /// Turned on only at the end of a successful load, so the constructor's own assignments are
        /// not audited.
        /// </summary>
        private bool _prvotniNaplneni = false;
        private List<AuditLog> _auditChanges = new List<AuditLog>();

        private string _nazev;
        public string Nazev
        {
            get { return _nazev; }
            set
            {
                // Equal values are skipped. Each real change made after loading queues one entry
                // with the old and new text.
                if (_nazev != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAreal, enTrida.ARFUND, Resources.DetailNazev, _nazev, value));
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
                        _auditChanges.Add(new AuditLog(_IdAreal, enTrida.ARFUND, Resources.DetailOznaceni, _oznaceni, value));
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
                        _auditChanges.Add(new AuditLog(_IdAreal, enTrida.ARFUND, Resources.DetailPopis, _popis, value));
                    _popis = value;
                }
            }
        }

        private DateTime? _platnostOd;
        public DateTime? PlatnostOd
        {
            get { return _platnostOd; }
            set
            {
                // Null means the server's current date, so no assignment leaves this null.
                if (value == null) value = DataConnector.GetInstance().getServerDate();
                if (_platnostOd != value)
                {
                    // Only the date part is logged, in the current culture's short format.
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAreal, enTrida.ARFUND, Resources.DetailPlatnostOd, _platnostOd.Value.ToShortDateString(), value.Value.ToShortDateString()));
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
                        _auditChanges.Add(new AuditLog(_IdAreal, enTrida.ARFUND, Resources.DetailDuvodOd, _duvodOd, value));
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
                // Null maps to DefaultDatetime, not to the server date.
                if (value == null) value = DefaultDatetime;
                if (_platnostDo != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_IdAreal, enTrida.ARFUND, Resources.DetailPlatnostDo, _platnostDo.Value.ToShortDateString(), value.Value.ToShortDateString()));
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
                        _auditChanges.Add(new AuditLog(_IdAreal, enTrida.ARFUND, Resources.DetailDuvodDo, _duvodDo, value));
                    _duvodDo = value;
                }
            }
        }

        /// <summary>
        /// Inclusive check of the validity interval against the server's date and time (the whole
        /// day of PlatnostDo counts), evaluated on every read.
        /// </summary>
        public bool JeAktualnePlatny
        {
            get
            {
                // PlatnostOd is compared with the full time but PlatnostDo only with the date.
                // Example: on day D, a PlatnostOd later that same day still gives false, while
                // PlatnostDo at midnight of D gives true.
                DateTime dbTime = DataConnector.GetInstance().getServerDateTime();
                if (PlatnostOd <= dbTime)
                    if (PlatnostDo >= dbTime.Date)
                        return true;
                return false;
            }
        }

        /// <summary>
        /// Read-only. It is null when the row has no address id or when the Adresa lookup found no
        /// single row.
        /// </summary>
        public string TextAdresy => _textAdresa;

        #endregion

        #region Konstruktor

        /// <summary>
        /// When the id does not match exactly one row, the object stays unsaved with auditing off.
        /// </summary>
        public Areal(int id)
        {
            try
            {
                var DC = DataConnector.GetInstance();
                var cmd = DC.GetNewCommand();
                cmd.CommandType = CommandType.Text;
                cmd.Parameters.Add("@idAreal", OleDbType.Integer).Value = id;
                cmd.CommandText = "SELECT * from idm_ors_areal WHERE id_areal=?";

                var dt = DC.GetData(cmd);
                if (dt.Rows.Count == 1)
                {
                    _IdAreal = id;
                    // NULL ids load as 0, and 0 is treated below as having no address.
                    IdOvm = DAKonverze.ToInt32(dt.Rows?[0]["id_ovm"]) ?? 0;
                    IdAdresa = DAKonverze.ToInt32(dt.Rows?[0]["id_adresa"]) ?? 0;
                    _textAdresa = null;
                    if (IdAdresa != 0)
                    {
                        // Runs a second query. An error from it is caught below and wrapped again.
                        var adresa = new Adresa(IdAdresa);
                        _textAdresa = adresa.TextAdresy;
                    }
                    Nazev = DAKonverze.ToString(dt.Rows?[0]["nazev"]);
                    Oznaceni = DAKonverze.ToString(dt.Rows?[0]["oznaceni"]);
                    Popis = DAKonverze.ToString(dt.Rows?[0]["popis"]);
                    // A NULL date becomes DefaultDatetime before the setter runs, so loading never
                    // uses the server date.
                    PlatnostOd = DAKonverze.ToDateTime(dt.Rows?[0]["platnost_od"]) ?? DefaultDatetime;
                    PlatnostDo = DAKonverze.ToDateTime(dt.Rows?[0]["platnost_do"]) ?? DefaultDatetime;
                    DuvodOd = DAKonverze.ToString(dt.Rows?[0]["duvod_od"]);
                    DuvodDo = DAKonverze.ToString(dt.Rows?[0]["duvod_do"]);
                    // Set last, so the loaded values above queued no audit entries.
                    _prvotniNaplneni = true;
                }
            }
            catch (Exception ex)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při výběru dat z tabulky areálů", ex);
            }
            ;
        }

        /// <summary>
        /// Creates an unsaved object: IdOvm and IdAdresa start at 0 and TextAdresy stays null.
        /// </summary>
        public Areal()
        {

        }
        #endregion
    }
}

/*
 * Represents a user group stored in usr_skupina joined to a usr_common row, and saves it with
 * versioning. Loading from a DataRow fills the fields with auditing off, then turns auditing on
 * and collects the ids of the group's users. Later changes to name or note queue AuditLog entries.
 * UlozitNovyZaznam creates a common row when no id is set, then a Fenix2UsrOpravSubj row and the
 * group row under that id. Ulozit updates the name and writes the queued audits; when a note is
 * present it also saves a new common version and adds the group under the new id. Zneplatnit
 * versions the same way, marking the previous version with state 2.
 */
#region

using Syvafen.Core;
using Syvafen.Core.AbstractEntities;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using DataException = Syvafen.Core.Exceptions.DataException;
using Syvafen.Core.InstanceService;
using Syvafen.IDM.InstanceService;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;

#endregion

namespace Syvafen.IDM.Data
{
    public class FenixIISkupina
    {
        #region Class Vars

        /// <summary>
        /// Stays false until a load finishes, so the load's own assignments queue no audits.
        /// </summary>
        private bool _prvotniNaplneni;
        private int _idSkupina;
        private string _nazev;
        private string _poznamka;
        /// <summary>
        /// Record state from usr_common. JeAktualnePlatny and ExistujeSkupinaPodlenazvu treat 3 as
        /// current.
        /// </summary>
        private short _stavHist;
        private bool _akceOk;
        /// <summary>
        /// Ids of the group's users, in the order returned by
        /// FenixIISkupinaData.SeznamUzivateluSkupiny. It stays null until FillObject runs.
        /// </summary>
        private int[] _seznamIdUzivateluSkupiny;

        #endregion

        #region Properties

        /// <summary>
        /// Plain setter with no audit. Ulozit and Zneplatnit use it to move the object onto a newly
        /// saved common id before calling UlozitNovyZaznam.
        /// </summary>
        public int IdSkupina
        {
            get => _idSkupina;
            set => _idSkupina = value;
        }

        public short StavHist
        {
            get => _stavHist;
            set => _stavHist = value;
        }

        public string Nazev
        {
            get => _nazev;
            set
            {
                if (_nazev != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(
                            new AuditLog(_idSkupina, enTrida.IDM_SKUPINY, "Název skupiny", _nazev, value));
                    _nazev = value;
                }
            }
        }


        public string Poznamka
        {
            get => _poznamka;
            set
            {
                if (_poznamka != value)
                {
                    if (_prvotniNaplneni)
                        _auditChanges.Add(new AuditLog(_idSkupina, enTrida.IDM_SKUPINY, "Poznámka", _poznamka, value));
                    _poznamka = value;
                }
            }
        }

        public bool JeAktualnePlatny => _stavHist == 3;

        /// <summary>
        /// osetreni zda probehla akce spravne v cklientskem prostredi
        /// </summary>
        public bool akceOk
        {
            get => _akceOk;
            set => _akceOk = value;
        }

        public int[] SeznamIdUzivateluSkupiny
        {
            get => _seznamIdUzivateluSkupiny;
            set => _seznamIdUzivateluSkupiny = value;
        }

        #endregion

        /// <summary>
        /// Queued changes. Ulozit writes them after its UPDATE and then empties the list.
        /// </summary>
        private readonly List<AuditLog> _auditChanges = new List<AuditLog>();

        #region Konstruktor

        public FenixIISkupina()
        {
            // Defaults.DefaultInt marks an unsaved group: UlozitNovyZaznam then creates its common
            // row, and Zneplatnit refuses it.
            _idSkupina = Defaults.DefaultInt;
        }

        /// <summary>
        /// Loads one group by id. Only an exact single match fills the fields and turns auditing
        /// on. With no match the object keeps its defaults, yet akceOk still ends true because it
        /// is set again after the try.
        /// </summary>
        public FenixIISkupina(int id)
        {
            try
            {
                var dc = DataConnector.GetInstance();
                var dcmd = dc.GetNewCommand();
                dcmd.CommandType = CommandType.Text;
                dcmd.Parameters.Add("@id", OleDbType.Integer).Value = id;
                dcmd.CommandText = "SELECT id_skup, nazev, stav_hist, pozn FROM usr_skupina, usr_common WHERE id = id_skup AND id_skup=?";
                var uzivatele = dc.GetData(dcmd);

                if (uzivatele.Rows.Count == 1)
                {
                    _idSkupina = id;
                    _nazev = DAKonverze.ToString(uzivatele.Rows[0]["nazev"]).Trim() ?? "";
                    _poznamka = DAKonverze.ToString(uzivatele.Rows[0]["pozn"]).Trim() ?? string.Empty;
                    // A null state becomes 0, which JeAktualnePlatny reads as not current.
                    _stavHist = DAKonverze.ToShort(uzivatele.Rows[0]["stav_hist"]).GetValueOrDefault(0);
                    _prvotniNaplneni = true;
                    _akceOk = true;
                }
            }
            catch (Exception ex)
            {
                _akceOk = false;
                throw new DataException(
                    "Chyba při naplnění objektu skupiny z tabulky usr_skupina (podle id_skup)", ex);
            }

            _akceOk = true;
        }


        public FenixIISkupina(DataRow dr)
        {
            FillObject(dr);
        }

        #endregion

        #region Interni metody

        /// <summary>
        /// Assigns through the setters before the audit gate opens, then loads the member list.
        /// Array.Resize on the null array allocates one of exactly the member count, so an empty
        /// group gets a zero-length array.
        /// </summary>
        private void FillObject(DataRow dataRow)
        {
            IdSkupina = Convert.ToInt32(dataRow["id_skup"]);
            Nazev = Convert.ToString(dataRow["nazev"]).Trim();
            Poznamka = Convert.ToString(dataRow["pozn"]).Trim();
            StavHist = Convert.ToInt16(dataRow["stav_hist"]);
            _prvotniNaplneni = true;

            // načtení uidUnik pro pracujícího uživatele v historické variantě
            var userInGroup = new List<FenixIIUzivatel>();
            userInGroup = FenixIISkupinaData.SeznamUzivateluSkupiny(_idSkupina, false);
            Array.Resize(ref _seznamIdUzivateluSkupiny, userInGroup.Count);

            if (userInGroup.Count > 0)
            {
                for (var i = 0; i < userInGroup.Count; i++)
                {
                    var uzivatel = new FenixIIUzivatel();

                    uzivatel = userInGroup[i];
                    _seznamIdUzivateluSkupiny[i] = uzivatel.IdUzivatel;
                }
            }
        }

        #endregion

        #region Metody pro práci s databází

        /// <summary>
        /// Vloží instanci dané třídy do databáze do tabulky 'skupin'
        /// </summary>
        public void UlozitNovyZaznam()
        {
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

                var idSkup = _idSkupina;

                // Only a group without an id gets a new usr_common row carrying the note. An id
                // set beforehand, as Ulozit and Zneplatnit do, is reused as it is.
                if (_idSkupina == Defaults.DefaultInt)
                {
                    // založit nový záznam ve 'společné' tabulce
                    var newCommon = new Fenix2UsrCommon {Pozn = _poznamka};
                    newCommon.Ulozit();

                    idSkup = newCommon.Id;
                }

                // A non-positive id ends the call quietly: no row is inserted and no error is
                // raised.
                if (idSkup <= 0)
                {
                    return;
                }

                // založit nový záznam v tabulce "nositelů oprávnění"
                var newOprav = new Fenix2UsrOpravSubj {IdOpravSubj = idSkup};
                newOprav.UlozitNovy();

                // vytvoření nové skupiny
                if (newOprav.akceOk)
                {
                    dcmd.Parameters.Add("@skupinaId", OleDbType.Integer).Value = idSkup;
                    dcmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = Nazev;
                    dcmd.CommandText = "INSERT INTO usr_skupina (id_skup, nazev) Values (?, ?)";
                    dc.ExecuteNonQuery(dcmd);

                    // The id is stored only after the insert, so an earlier failure leaves the
                    // object's id unchanged.
                    _idSkupina = idSkup;
                    new AuditLog(idSkup, enTrida.IDM_SKUPINY, "Založení záznamu", "-", "-").Ulozit();
                }
            }
            catch (Exception e)
            {
                throw new DataException(
                    "Chyba při ukládání dat do tabulky skupin ", e);
            }
        }

        /// <summary>
        /// Změní instanci dané třídy v databázi.
        /// </summary>
        public void Ulozit()
        {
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

                // vložit do příkazu
                dcmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = Nazev;
                dcmd.Parameters.Add("@skupinaId", OleDbType.Integer).Value = _idSkupina;

                // update systému
                dcmd.CommandText = "UPDATE usr_skupina SET  nazev=? WHERE id_skup=?";
                dc.ExecuteNonQuery(dcmd);

                foreach (var audit in _auditChanges)
                {
                    audit.Ulozit();
                }
                _auditChanges.Clear();

                // A null note also differs from string.Empty and enters this branch. Both
                // Fenix2UsrCommon objects load the current row. The new one is marked state 1 with
                // a fresh GUID and the next Scz, and its id is reset to the default before saving.
                if (_poznamka != string.Empty)
                {
                    // Verzování - nastavit pository pro novou verzi zaznamu
                    var bakCommon = new Fenix2UsrCommon(_idSkupina);
                    var latestCommon = new Fenix2UsrCommon(_idSkupina);
                    latestCommon.StavHist = 1; // aktualni
                    latestCommon.UidUnik = Guid.NewGuid();
                    // One above the highest value ZiskatMaximalniHodnotuScz reports. The backup
                    // copy later gets the same number, so with a maximum of 7 both versions carry
                    // 8.
                    latestCommon.Scz = latestCommon.ZiskatMaximalniHodnotuScz() + 1;
                    latestCommon.Id = Defaults.DefaultInt;
                    latestCommon.Ulozit();

                    //Poznámka
                    IdSkupina = latestCommon.Id;
                    UlozitNovyZaznam();
                    bakCommon.Pozn = _poznamka;
                    // DateTime.Now is this process's local clock, not the server time read
                    // elsewhere through the connector.
                    bakCommon.Datum = DateTime.Now;
                    bakCommon.UidUnik = Guid.NewGuid();
                    bakCommon.Scz = latestCommon.Scz;
                    bakCommon.Ulozit();

                    // The queue was emptied after saving above, so no record is saved twice.
                    foreach (var audit in _auditChanges)
                    {
                        audit.Ulozit();
                    }
                }
            }
            catch (Exception e)
            {
                _akceOk = false;
                throw new DataException(
                    "Chyba při ukládání dat do tabulky skupin ", e);
            }

            // Reached only when every step succeeded; on failure the flag is set false before
            // rethrowing.
            _akceOk = true;
        }

        /// <summary>
        /// Ověř duplicity skupiny uživatelů.
        /// </summary>
        public bool ExistujeSkupinaPodlenazvu(string nazevSkupina)
        {
            // Uses only its argument. Returns true whenever the scalar call yields a value, that
            // is, when a state-3 group with exactly this name is found.
            int? idSkupiny = 0;
            var dc = DataConnector.GetInstance();
            var dcmd = dc.GetNewCommand();
            dcmd.CommandType = CommandType.Text;

            dcmd.Parameters.Add("@nazev", OleDbType.VarChar).Value = nazevSkupina;

            var sqlString =
                "SELECT id_skup FROM usr_skupina, usr_common WHERE id = id_skup AND stav_hist = 3 AND nazev = ?";

            try
            {
                dcmd.CommandText = sqlString;
                idSkupiny = dc.GetScalar(dcmd);
            }
            catch (Exception e)
            {
                throw new DataException("Chyba při ověření duplicity názvu skupiny uživatelů", e);
            }

            return idSkupiny.HasValue ? true : false;
        }

        public void Zneplatnit(int idSkupina)
        {
            // The permission check runs outside the try, so a refusal is not rewrapped. The guard
            // tests the object's own id; the argument is used only as the id of the audit record.
            if (!Instance.ActiveSession.JeOpravnenProFunkci(402))
            {
                throw new DataException(
                    "Nemáte dostatečná oprávnění k provedení této operace.");
            }

            if (_idSkupina == Defaults.DefaultInt)
            {
                throw new DataException(
                    "Chybná hodnota identifikátoru skupiny, skupinu nelze zneplatnit.");
            }

            try
            {
                // nastavit pository pro novou verzi zaznamu
                var bakCommon = new Fenix2UsrCommon(_idSkupina);
                var latestCommon = new Fenix2UsrCommon(_idSkupina);
                latestCommon.StavHist = 1; // aktualni
                latestCommon.UidUnik = Guid.NewGuid();
                latestCommon.Scz = latestCommon.ZiskatMaximalniHodnotuScz() + 1;
                latestCommon.Id = Defaults.DefaultInt;
                latestCommon.Ulozit();

                //Poznámka - zneplatnění
                IdSkupina = latestCommon.Id;
                UlozitNovyZaznam();

                bakCommon.Pozn = _poznamka;
                // The previous version is marked with state 2, while the new one carries state 1.
                bakCommon.StavHist = 2;
                bakCommon.Datum = DateTime.Now;
                bakCommon.UidUnik = Guid.NewGuid();
                bakCommon.Scz = latestCommon.Scz;
                bakCommon.Ulozit();

                new AuditLog(idSkupina, enTrida.IDM_SKUPINY, "Zneplatnění záznamu", "-", "-").Ulozit();
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při zneplatnění skupiny uživatelů", ex);
            }
        }

        #endregion
    }
}

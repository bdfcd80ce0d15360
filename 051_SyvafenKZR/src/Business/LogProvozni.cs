/*
 * Keeps one row per agenda request in the idm_log_provozni table and completes that row when a
 * response from an ISZR service arrives. Each response handler takes the response's agenda request
 * id and loads the matching row through the private Guid constructor. It then copies in the
 * response time, the ISZR request id, a text built from the result details and a status mapped
 * from the result code, and saves the row with Ulozit. Ulozit inserts when the row has no id yet
 * and updates otherwise, with cmdLogProvozni supplying the positional parameters shared by both
 * statements. After the save, rows whose event type is below 50 and whose result was not OK lead
 * to a notification mail through SmtpMail.
 */
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using AiseoCtiAifo2 = Syvafen.KZR.ISZR.AiseoCtiAifo2;
using AiseoCtiPodleUdaju2 = Syvafen.KZR.ISZR.AiseoCtiPodleUdaju2;
using AiseoZtotozneni = Syvafen.KZR.ISZR.AiseoZtotozneni;
using OrgOdhlasAifo = Syvafen.KZR.ISZR.OrgOdhlasAifo;
using OrgPrihlasAifo = Syvafen.KZR.ISZR.OrgPrihlasAifo;
using RobCtiAifo = Syvafen.KZR.ISZR.RobCtiAifo;
using RobCtiAifo2 = Syvafen.KZR.ISZR.RobCtiAifo2;
using RobCtiHromadneAifo = Syvafen.KZR.ISZR.RobCtiHromadneAifo;
using RobCtiHromadneAifo2 = Syvafen.KZR.ISZR.RobCtiHromadneAifo2;
using RobCtiPodleUdaju = Syvafen.KZR.ISZR.RobCtiPodleUdaju;
using RobCtiPodleUdaju2 = Syvafen.KZR.ISZR.RobCtiPodleUdaju2;
using RobCtiZmeny = Syvafen.KZR.ISZR.RobCtiZmeny;
using RobCtiZmenyZaloz = Syvafen.KZR.ISZR.RobCtiZmenyZaloz;
using RosCtiIco = Syvafen.KZR.ISZR.RosCtiIco;
using RosCtiPodleUdaju = Syvafen.KZR.ISZR.RosCtiPodleUdaju;
using RosCtiSeznamIco = Syvafen.KZR.ISZR.RosCtiSeznamIco;
using RosCtiZmeny = Syvafen.KZR.ISZR.RosCtiZmeny;
using RuianCtiPrvekAdresniMisto = Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto;
using RuianCtiSeznamZmen = Syvafen.KZR.ISZR.RuianCtiSeznamZmen;
using RuianSouboryDat = Syvafen.KZR.ISZR.RuianSouboryDat;
using RuianSouboryZmen = Syvafen.KZR.ISZR.RuianSouboryZmen;
using RuianVyhledejPrvekAdresniMisto = Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto;
using DataException = Syvafen.Core.Exceptions.DataException;
using System;
using System.Data;
using System.Data.OleDb;
using System.Reflection;
using System.Text;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Holds one idm_log_provozni row as mutable properties. An instance is either built from a
    /// DataRow, built empty for a new insert, or loaded by request Guid inside the response
    /// handlers. The fields are its only state, and Ulozit writes every column back on each save,
    /// not only the ones a caller changed.
    /// </summary>
    public class LogProvozni
    {
        #region Členské proměnné

        /// <summary>
        /// Defaults.DefaultInt marks a row that has never been stored. Ulozit compares against it
        /// to choose Insert over Update, and the insert replaces it with the identity returned by
        /// the database.
        /// </summary>
        private int _idLogProvozni = Defaults.DefaultInt;
        /// <summary>
        /// Nullable because a row may have no employee. cmdLogProvozni sends NULL both for null and
        /// for any value below 1, so 0 and -5 are both stored as NULL.
        /// </summary>
        private Nullable<int> _idZamestnanec;
        /// <summary>
        /// Not nullable: naplnit reads id_ais with .Value, so a row with no id_ais makes loading
        /// throw.
        /// </summary>
        private int _idAis;
        /// <summary>
        /// Stays null on a fresh instance until a handler copies in the response's CasOdpovedi.
        /// </summary>
        private Nullable<DateTime> _datumOdpovedi;
        /// <summary>
        /// Read with Convert.ToDateTime, so every row that is loaded must carry a value in
        /// datum_zadosti.
        /// </summary>
        private DateTime _datumZadosti;
        
        /// <summary>
        /// Text assembled from the result details of a response. The handlers store null rather
        /// than an empty string when there were no details.
        /// </summary>
        private string _iszrStatusPopis;
        private string _kodAgenda;
        private string _kodCinnosti;
        private string _sluzba;
        private string _zprava;
        /// <summary>
        /// Stored as a smallint. Its numeric value also gates mailing in the handlers, where only
        /// values below 50 go on to the SmtpMail calls.
        /// </summary>
        private enTypUdalosti _typUdalosti;
        private Nullable<Guid> _uidZadost;
        /// <summary>
        /// Id assigned on the ISZR side. The handlers store Guid.Empty instead of null when the
        /// response carries none.
        /// </summary>
        private Nullable<Guid> _uidZadostISZR;
        /// <summary>
        /// Starts at BezOdpovedi for a fresh instance. Loading a row overwrites it with the stored
        /// status, and a handler changes it only for the result codes OK, VAROVANI and CHYBA.
        /// </summary>
        private Enums.enISZROdpovedStatus _iszrOdpovedStatus = Enums.enISZROdpovedStatus.BezOdpovedi;
        /// <summary>
        /// Used only by the Guid lookup; Ulozit asks DataConnector.GetInstance for its own
        /// connector instead.
        /// </summary>
        private DataConnector _dataConnector = null;

        #endregion

        #region Konstruktory

        /// <summary>
        /// Builds an instance from a row that was already fetched. With a null row the fields keep
        /// their defaults and IdLogProvozni stays at Defaults.DefaultInt, so a later Ulozit inserts
        /// a new row.
        /// </summary>
        public LogProvozni(DataRow dataRow)
        {
            // The connector is obtained before the null check, so even an empty instance holds one
            // for the KZR store.
            _dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
            if (dataRow != null)
                naplnit(dataRow);
        }

        /// <summary>
        /// Private: only the response handlers in this class create instances by request id, and
        /// each of them then updates the row that this lookup found.
        /// </summary>
        private LogProvozni(Guid uidZadost)
        {
            _dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
            // Throws a DataException unless exactly one row matches, so a handler never goes on
            // with a half-filled instance.
            naplnit(uidZadost);
        }

        #endregion

        #region Vlastnosti

        /// <summary>
        /// The setter is private: only naplnit(DataRow) and the identity returned in Ulozit assign
        /// it. This keeps the Insert/Update decision in Ulozit tied to what the database actually
        /// holds.
        /// </summary>
        public int IdLogProvozni
        {
            get{return this._idLogProvozni;}
            private set { this._idLogProvozni = value; }
        }

        public Nullable<int> IdZamestnanec
        {
            set { this._idZamestnanec = value; }
            get { return this._idZamestnanec; }
        }

        public int IdAis
        {
            set { this._idAis = value; }
            get { return this._idAis; }
        }

        public Nullable<DateTime> DatumOdpovedi
        {
            set { this._datumOdpovedi = value; }
            get { return this._datumOdpovedi; }
        }

        public DateTime DatumZadosti
        {
            set { this._datumZadosti = value; }
            get { return this._datumZadosti; }
        }

        /// <summary>
        /// The handlers map VAROVANI to Varovani, CHYBA to Chyba, and OK to either OK or
        /// JeVAsynchronnimZpracovani. The value is cast to short when it becomes a command
        /// parameter.
        /// </summary>
        public Enums.enISZROdpovedStatus ISZROdpovedStatus
        {
            set { this._iszrOdpovedStatus = value; }
            get { return this._iszrOdpovedStatus; }
        }

        /// <summary>
        /// Either null or the multi-line detail text. It is also the switch that decides whether
        /// the mail body includes the ISZR text and Zprava.
        /// </summary>
        public string ISZRStatusPopis
        {
            set { this._iszrStatusPopis = value; }
            get { return this._iszrStatusPopis; }
        }

        public string KodAgenda
        {
            set { this._kodAgenda = value; }
            get { return this._kodAgenda; }
        }

        public string KodCinnosti
        {
            set { this._kodCinnosti = value; }
            get { return this._kodCinnosti; }
        }

        public string Sluzba
        {
            set { this._sluzba = value; }
            get { return this._sluzba; }
        }

        public string Zprava
        {
            set { this._zprava = value; }
            get { return this._zprava; }
        }

        /// <summary>
        /// Its numeric value decides whether a handler goes on to mailing: below 50 it does, 50 and
        /// above it stops after saving.
        /// </summary>
        public enTypUdalosti TypUdalosti
        {
            set { this._typUdalosti = value; }
            get { return this._typUdalosti; }
        }

        public Nullable<Guid> UidZadost
        {
            set { this._uidZadost = value; }
            get { return this._uidZadost; }
        }

        public Nullable<Guid> UidZadostISZR
        {
            set { this._uidZadostISZR = value; }
            get { return this._uidZadostISZR; }
        }

        #endregion

        /// <summary>
        /// Loads the single row whose uid_zadost equals the given id and copies it into this
        /// instance through naplnit(DataRow).
        /// </summary>
        private void naplnit(Guid uidZadost)
        {
            try
            {
                OleDbCommand vCmd = _dataConnector.GetNewCommand();
                vCmd.CommandType = CommandType.Text;
                // OleDb binds parameters by position, not by name, so this one parameter fills the
                // single ? in the WHERE clause; its name is only a label.
                vCmd.Parameters.Add("@uidZadost", OleDbType.Guid).Value = uidZadost;
                vCmd.CommandText = "SELECT * from idm_log_provozni WHERE uid_zadost = ?";

                // GetData returns the whole result, so the row count can be checked before
                // anything is copied.
                DataTable dt = _dataConnector.GetData(vCmd);
                // Exactly one match is required. Zero rows means no row exists for this id, and
                // two or more means uid_zadost is not unique for it; both go to the else branch.
                if (dt.Rows.Count == 1)
                {
                    naplnit(dt.Rows[0]);
                }
                else
                {
                    // The message carries the requested id and the number of rows found, for
                    // example 0 or 2, so the log can tell the two failure cases apart.
                    throw new DataException("Nebyl nalezen jednoznačný provozní log pro uid_zadost = " + uidZadost.ToString() + " Počet nalezených záznamů = " + dt.Rows.Count.ToString());
                }
            }
            catch (Exception vyjimka)
            {
                // Every failure in the try is caught here, including the DataException thrown just
                // above. Each is rethrown as a general DataException with the original as its
                // inner exception, so callers see a single exception type for this lookup.
                throw new DataException("Chyba při výběru dat z tabulky idm_log_provozni", vyjimka);
            }
        }

        /// <summary>
        /// Copies each column into the matching property. These column names must match the ones
        /// used by the SELECT and by both statements in Ulozit.
        /// </summary>
        private void naplnit(DataRow row)
        {
            // The id and id_ais are required: calling .Value on an empty nullable throws
            // InvalidOperationException, so a row missing either one cannot be loaded.
            IdLogProvozni = DAKonverze.ToInt32(row, "id_log_provozni").Value;
            // Kept nullable, so a row without an employee loads as null.
            IdZamestnanec = DAKonverze.ToInt32(row["id_zamestnanec"]);
            IdAis = DAKonverze.ToInt32(row["id_ais"]).Value;
            KodAgenda = DAKonverze.ToString(row["kod_agenda"]);
            KodCinnosti = DAKonverze.ToString(row["kod_cinnosti"]);
            // Convert.ToDateTime cannot convert DBNull, so an empty datum_zadosti makes loading
            // throw.
            DatumZadosti = Convert.ToDateTime(row["datum_zadosti"]);
            // Goes through DAKonverze and into a nullable property, unlike the request date, so
            // the response date may be empty in a stored row.
            DatumOdpovedi = DAKonverze.ToDateTime(row["datum_odpovedi"]);
            UidZadost = DAKonverze.ToGUID(row["uid_zadost"]);
            UidZadostISZR = DAKonverze.ToGUID(row["uid_zadost_iszr"]);
            Sluzba = DAKonverze.ToString(row["sluzba"]);
            Zprava = DAKonverze.ToString(row["zprava"]);
            // The stored smallint is cast straight to the enum. C# does not check that the number
            // is a defined member, so an unknown value loads without error and keeps its number.
            TypUdalosti = (enTypUdalosti)Convert.ToInt16(row["typ_udalosti"]);
            // Same unchecked cast for the response status. It is read here as Int32 and written
            // back by cmdLogProvozni as a short.
            ISZROdpovedStatus = (Enums.enISZROdpovedStatus)Convert.ToInt32(row["iszr_odpoved_status"]);
            ISZRStatusPopis = DAKonverze.ToString(row["iszr_status_popis"]);
        }

        /// <summary>
        /// Completes the log row for an AiseoCtiPodleUdaju2 response. It loads the row by the
        /// response's agenda request id and records the response time, ISZR id, detail text and
        /// mapped status. It then saves the row and decides whether to mail. jeAsync changes only
        /// how an OK result is recorded. Exceptions from Guid parsing, the lookup and the save are
        /// not caught here and reach the caller before any mail is built.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, AiseoCtiPodleUdaju2.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Starts true and is cleared only by an OK result, so VAROVANI, CHYBA and any unlisted
            // code all leave the row eligible for mail.
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            // The Guid constructor throws FormatException for a malformed id and
            // ArgumentNullException for null, before any database access. The lookup then throws
            // DataException unless exactly one row has this uid_zadost.
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            // Overwrites any response time the row already held with the time stated in the
            // response.
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // A missing ISZR id becomes Guid.Empty through the ?? fallback, so the column receives
            // Guid.Empty rather than NULL. An id that is present but malformed throws
            // FormatException.
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            // Collects one block per result detail and stays empty when the response has no
            // details.
            StringBuilder sb = new StringBuilder();

            // A response without a VysledekDetail array skips the loop entirely, which leads to a
            // null ISZRStatusPopis below.
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (AiseoCtiPodleUdaju2.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == AiseoCtiPodleUdaju2.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        // Origin and recipient lines are written only when the detail has them,
                        // and each shows the Item value of that object.
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    // Each detail ends with an indented "code - description" line and two line
                    // breaks. For example, a detail with Puvodce.Item A and no recipient yields
                    // "Původce zprávy: A", then "    <subcode> - <text>", then a blank line.
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            // Once any detail has been written, the text contains " - ", so this check only turns
            // the no-details case into null.
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // Maps the service's own result code onto the shared status enum. The default branch
            // leaves the status read from the row unchanged and keeps the mail flag set.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case AiseoCtiPodleUdaju2.VysledekKodType.OK:
                    // For OK, jeAsync records JeVAsynchronnimZpracovani instead of OK; it makes no
                    // difference for any other code.
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    // OK is the only code that suppresses mailing.
                    doplnitDoSmtp = false;
                    break;
                case AiseoCtiPodleUdaju2.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case AiseoCtiPodleUdaju2.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            // The row came from the database, so its id is set and Ulozit runs an Update of every
            // column rather than an Insert.
            vLogProvozni.Ulozit();

            // Mailing is limited to event types whose numeric value is below 50. For example, type
            // 12 continues, while type 50 or 73 stops here after the save.
            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                // Nullable Guids are concatenated in their default string form; a null UidZadost
                // would print as an empty string.
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                // The ISZR text and the stored Zprava are added only when the detail text exists.
                // With no details, the mail has just the three header lines.
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    // Zprava follows the detail text after a blank line; a null Zprava adds
                    // nothing to the string.
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }
                
                // Reached only for results other than OK, because the OK branch cleared the flag.
                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        // The subject is "IDM, KZR - " plus Spol.DejNazev of the event type, and
                        // this branch appends " - CHYBA". The event type is also passed on as a
                        // short.
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        // Same body, KodAis and event type as the branch above, but the subject
                        // has no " - CHYBA" suffix.
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// Same completion steps for a RuianCtiPrvekAdresniMisto response. This service's result
        /// codes and detail items are separate generated types, so this method compares against
        /// RuianCtiPrvekAdresniMisto.VysledekKodType instead of sharing code. Any change to the
        /// logging rules has to be made in every typed handler and in the reflective generic one.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RuianCtiPrvekAdresniMisto.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            // Status itself is dereferenced without a check. A response with a null Status throws
            // NullReferenceException here, after the row has been loaded but before anything is
            // saved.
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RuianCtiPrvekAdresniMisto.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RuianCtiPrvekAdresniMisto.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // Example: VAROVANI with one detail on a row of event type 7 stores Varovani and the
            // detail text, keeps the mail flag, and sends a mail. The same response with OK stores
            // OK and sends nothing.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RuianCtiPrvekAdresniMisto.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RuianCtiPrvekAdresniMisto.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RuianCtiPrvekAdresniMisto.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            // The save happens before any mail is built, so a failing mail call cannot undo the
            // update that has already been written.
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                // prihlasovaciToken is read only inside the mail calls. A null token therefore
                // fails only for rows that reach SmtpMail, not for OK results or event types of 50
                // and above.
                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// Handles a RuianVyhledejPrvekAdresniMisto response with the shared sequence: load by
        /// AgendaZadostId, fill in the response data, save, then optionally mail. Calling it twice
        /// for the same request updates the same row again, overwriting the response fields, and
        /// sends the mail again for a result other than OK.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RuianVyhledejPrvekAdresniMisto.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            // The response's own CasOdpovedi is stored, not the local clock, so DatumOdpovedi
            // reflects the time stated in the response.
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RuianVyhledejPrvekAdresniMisto.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RuianVyhledejPrvekAdresniMisto.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    // VysledekSubKod is an enum, so string.Format writes its member name rather
                    // than its number.
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // An unlisted result code falls to the default branch. The status keeps the value read
            // from the row, yet the row still goes on to the mailing check.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RuianVyhledejPrvekAdresniMisto.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RuianVyhledejPrvekAdresniMisto.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RuianVyhledejPrvekAdresniMisto.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                // UidZadost here is the value read from the row, which the lookup guarantees
                // equals the parsed AgendaZadostId.
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// RuianSouboryZmen version of the completion logic. It differs from its siblings only in
        /// the generated types it names in the foreach and in the switch.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RuianSouboryZmen.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            // Nothing is written if this lookup fails. The row must already exist with this
            // uid_zadost; otherwise a DataException ends the call.
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RuianSouboryZmen.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RuianSouboryZmen.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            // Whether details exist is decided by the built text, not by the array length, so an
            // empty array gives the same null as a missing one.
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RuianSouboryZmen.VysledekKodType.OK:
                    // With jeAsync true, an OK response is stored as JeVAsynchronnimZpracovani.
                    // Every other code is stored the same way whether or not jeAsync is set.
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RuianSouboryZmen.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RuianSouboryZmen.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                // The status line prints the enum member name, for example Chyba or Varovani,
                // because the enum is concatenated into the string.
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// Completes the log row for a RuianSouboryDat response. The caller supplies jeAsync, which
        /// has no effect on mailing; mailing depends only on the result code and the stored event
        /// type.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RuianSouboryDat.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // Only IszrZadostId has a fallback. AgendaZadostId is parsed directly because the row
            // cannot be found without it.
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RuianSouboryDat.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RuianSouboryDat.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        // Each detail contributes up to three lines, in a fixed order: origin,
                        // recipient, then the code line. A blank line follows, separating it from
                        // the next detail.
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RuianSouboryDat.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RuianSouboryDat.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RuianSouboryDat.VysledekKodType.CHYBA:
                    // CHYBA maps to Chyba and keeps mailing enabled, exactly like VAROVANI except
                    // for the stored value.
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            vLogProvozni.Ulozit();

            // The gate uses the event type stored with the row, not anything in the response. The
            // response affects whether a mail goes out only through its result code.
            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// RuianCtiSeznamZmen response handler, following the same load, fill, save and mail order
        /// as the other typed handlers.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RuianCtiSeznamZmen.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // Example: a null IszrZadostId gives UidZadostISZR = Guid.Empty, and the mail prints
            // that value on the "UID žádosti ISZR" line.
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RuianCtiSeznamZmen.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RuianCtiSeznamZmen.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            // The text is assigned before the switch, but neither step reads the other's output,
            // so reordering them would not change what is saved.
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RuianCtiSeznamZmen.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RuianCtiSeznamZmen.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RuianCtiSeznamZmen.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            // Ulozit rewrites all columns, including Zprava and Sluzba as they were read. Values
            // changed in the database between the lookup and this save are therefore replaced by
            // the loaded ones.
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    // Example body for one detail with no origin or recipient: the three header
                    // lines, "Znění odpovědi ISZR:", the detail line, a blank line, then Zprava.
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// RosCtiZmeny response handler. The row is found by the agenda request id carried back in
        /// the response, so the request must already have been logged with that Guid as uid_zadost.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RosCtiZmeny.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // The ISZR id is parsed before the detail loop, so a malformed value aborts the call
            // with nothing saved.
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RosCtiZmeny.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RosCtiZmeny.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    // VysledekPopis is inserted as it is; a null description leaves the text after
                    // " - " empty.
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // Only three codes are mapped here; any other code leaves the status as it was read.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RosCtiZmeny.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RosCtiZmeny.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RosCtiZmeny.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                // When the result is OK the method ends after the save, even for event types below
                // 50.
                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// RosCtiSeznamIco handler. Exceptions are not caught here: a DataException from the lookup
        /// or from Ulozit, or an exception from SmtpMail, goes to the caller. In the SmtpMail case
        /// the row has already been saved.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RosCtiSeznamIco.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            // Example: VysledekDetail null, result OK, jeAsync false. The status becomes OK,
            // ISZRStatusPopis becomes null, the row is saved, and no mail is sent.
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RosCtiSeznamIco.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RosCtiSeznamIco.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // Example: result CHYBA, no details, event type 3. The status becomes Chyba and the
            // text null, and a mail is sent containing only the three header lines.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RosCtiSeznamIco.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RosCtiSeznamIco.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RosCtiSeznamIco.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                // The Guid prints in its default hyphenated form of 32 hex digits.
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// Handles a RosCtiPodleUdaju response. The instance is local to the call, so concurrent
        /// calls for different requests share no state; calls for the same request each write back
        /// their own loaded copy.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RosCtiPodleUdaju.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RosCtiPodleUdaju.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RosCtiPodleUdaju.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        // Puvodce.Item is written in its ToString form.
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // The switch reads Status.VysledekKod from the same Status object whose details were
            // just formatted.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RosCtiPodleUdaju.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RosCtiPodleUdaju.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RosCtiPodleUdaju.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            // Ulozit wraps any database error in a DataException whose message names
            // idm_log_provozni.
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                // The status is printed after the switch, so the mail shows the mapped status, for
                // example Varovani, or the stored one when the code was unmapped.
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// RosCtiIco response handler, with the same flow as the Ros handlers above it.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RosCtiIco.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // The row's previous UidZadostISZR is replaced on every call, either by the parsed id
            // or by Guid.Empty.
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RosCtiIco.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RosCtiIco.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // Example: OK with jeAsync true stores JeVAsynchronnimZpracovani and clears the mail
            // flag, so the later mail check is skipped even for event type 1.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RosCtiIco.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RosCtiIco.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RosCtiIco.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            vLogProvozni.Ulozit();

            // The cast to short reads the enum's underlying number, the same number that is stored
            // in the smallint column.
            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        // Subject example: if Spol.DejNazev returns N for the type, this subject
                        // reads "IDM, KZR - N - CHYBA".
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// RobCtiZmenyZaloz handler. This and the Rob handlers that follow take exactly the steps
        /// described for the first handler; only the generated namespace of the response, detail
        /// and code types differs.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RobCtiZmenyZaloz.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // new Guid(string) accepts the hyphenated, braced, parenthesised and plain 32-digit
            // forms, so any of these may come back from ISZR.
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RobCtiZmenyZaloz.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RobCtiZmenyZaloz.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    // The code line is indented by four spaces, which sets the details apart from
                    // the origin and recipient lines in the mail.
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // Example: VAROVANI on a row of event type 49 stores Varovani and still mails, because
            // 49 passes the below-50 check.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RobCtiZmenyZaloz.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RobCtiZmenyZaloz.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RobCtiZmenyZaloz.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            vLogProvozni.Ulozit();

            // An event type of exactly 50 fails this check, so the row is saved but no mail is
            // sent.
            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// RobCtiZmeny response handler, identical in flow to the other typed handlers. A null
        /// odpovedInfoType fails on the first property access, before the lookup.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RobCtiZmeny.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            // This is stored as the response time even when the result is CHYBA, so an error row
            // also records when it was answered.
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RobCtiZmeny.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RobCtiZmeny.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            // The popis is written to the property only. It reaches the database in the Ulozit
            // call below, together with every other column.
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // The mapping is the same for every service: three known codes, with the status left
            // untouched for any other.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RobCtiZmeny.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RobCtiZmeny.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RobCtiZmeny.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            // One Update statement, keyed by id_log_provozni, writes all thirteen columns of the
            // loaded row.
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// Handles a RobCtiPodleUdaju response. The row is reloaded from the database on every call
        /// rather than taken from a cache.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RobCtiPodleUdaju.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            // The lookup runs inside this constructor, so a missing or duplicate row surfaces as a
            // DataException from the constructor call.
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RobCtiPodleUdaju.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RobCtiPodleUdaju.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    // Example with both origin and recipient set to B and C: "Původce zprávy: B",
                    // "Přijemce zprávy: C", "    <subcode> - <text>", then a blank line.
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RobCtiPodleUdaju.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RobCtiPodleUdaju.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RobCtiPodleUdaju.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            // The database write is the last step that touches the row; everything after it only
            // reads the instance to build the mail.
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                // The flag was set by the switch above, so this is where the result code decides
                // between mailing and stopping.
                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// RobCtiPodleUdaju2 handler. It uses its own generated types, although its code is
        /// identical to RobCtiPodleUdaju.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RobCtiPodleUdaju2.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // The stored ISZR id comes only from the response; the value previously held in the
            // row is not consulted.
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RobCtiPodleUdaju2.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RobCtiPodleUdaju2.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            // A text containing only whitespace is also stored as null; with the format used
            // above, that can happen only when there were no details.
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // Example: an unmapped code on a row already holding Chyba keeps Chyba, and because
            // the flag stays true, a mail still goes out for types below 50.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RobCtiPodleUdaju2.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RobCtiPodleUdaju2.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RobCtiPodleUdaju2.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    // The two line breaks between the detail text and Zprava come after the blank
                    // line that ends the last detail, so several empty lines separate them in the
                    // mail.
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// RobCtiHromadneAifo response handler. It logs only the response's status; the response
        /// payload is not read here.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RobCtiHromadneAifo.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // The response id and the ISZR id are both converted to Guid, and either conversion
            // can throw before anything is saved.
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RobCtiHromadneAifo.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RobCtiHromadneAifo.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    // With three details, the text holds three code lines, each followed by a
                    // blank line, in the order the response lists them.
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // Result mapping for the bulk read; the rules match those of every other service
            // handled in this class.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RobCtiHromadneAifo.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RobCtiHromadneAifo.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RobCtiHromadneAifo.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            vLogProvozni.Ulozit();

            // The check uses the numeric event type, so adding enum members changes the mailing
            // behaviour only according to the numbers they are given.
            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// RobCtiHromadneAifo2 handler, with the same steps as RobCtiHromadneAifo but its own
        /// generated types.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RobCtiHromadneAifo2.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            // CasOdpovedi is assigned without conversion; the stored date is exactly the value the
            // response carried.
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RobCtiHromadneAifo2.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RobCtiHromadneAifo2.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            // Null, not an empty string, is what the body check below treats as "no ISZR text".
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RobCtiHromadneAifo2.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RobCtiHromadneAifo2.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RobCtiHromadneAifo2.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            // The save runs whatever the result code is, so an OK response, a warning and an error
            // are all persisted.
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                // Example: CHYBA on event type 20 reaches this point with the flag still true and
                // sends a mail whose subject is built from Spol.DejNazev of type 20.
                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// RobCtiAifo handler. The mailing rules apply here as they do everywhere else: only non-OK
        /// results on event types below 50 produce a mail.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RobCtiAifo.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // The ISZR id may legitimately be absent, which is why only this id goes through the
            // ?? fallback.
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RobCtiAifo.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RobCtiAifo.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    // The description follows the code after a spaced hyphen, giving a line like "
                    // X - text" for subcode X.
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // A single response yields exactly one stored status, decided here.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RobCtiAifo.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RobCtiAifo.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RobCtiAifo.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                // The request id printed first comes from the row, so it matches the id that ISZR
                // echoed back as AgendaZadostId.
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// RobCtiAifo2 handler, an exact copy of the RobCtiAifo steps for the newer generated
        /// types.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, RobCtiAifo2.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // Example: IszrZadostId "{...}" in braces is accepted by the Guid constructor and
            // stored as the same Guid as its hyphenated form.
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (RobCtiAifo2.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == RobCtiAifo2.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            // The stored column and the mail both rely on this single value, so they never
            // disagree about whether details existed.
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                case RobCtiAifo2.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case RobCtiAifo2.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case RobCtiAifo2.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            // A DataException from this save stops the call before any mail is considered.
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                // The status is printed by name, so an unlisted code leaves the name of the status
                // read from the row in the mail.
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// OrgPrihlasAifo handler, with the same load, fill, save and mail sequence. jeAsync
        /// defaults to false, so callers that omit it record OK for a successful response.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, OrgPrihlasAifo.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            // The response must carry the same agenda request id under which the row was logged; a
            // different one finds no row and ends in a DataException.
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (OrgPrihlasAifo.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == OrgPrihlasAifo.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    // The order of details in the text follows the array order in the response.
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // Example: OK with jeAsync false stores OK, leaves the mail flag false, and the call
            // ends right after the save and the type check.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case OrgPrihlasAifo.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case OrgPrihlasAifo.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case OrgPrihlasAifo.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            vLogProvozni.Ulozit();

            // For event types of 50 and above nothing after the save runs, not even the building
            // of the body.
            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// OrgOdhlasAifo handler, identical to the OrgPrihlasAifo one apart from the generated
        /// types it names.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, OrgOdhlasAifo.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // Example: IszrZadostId present and valid is stored as is; when absent, Guid.Empty is
            // stored and printed.
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (OrgOdhlasAifo.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == OrgOdhlasAifo.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            // Setting null here also overwrites any text from an earlier response saved on this
            // row.
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // The enum mapping is spelled out per service because each service defines its own
            // VysledekKodType, even though the member names match.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case OrgOdhlasAifo.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case OrgOdhlasAifo.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case OrgOdhlasAifo.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                // Only a code other than OK keeps this flag true; the body has already been built
                // either way.
                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// AiseoCtiAifo2 handler. Like the others, it uses no instance state beyond the row it
        /// loads, so it can be called without any existing LogProvozni object.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, AiseoCtiAifo2.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // The nullable property receives a non-null Guid on every path, so after this call
            // UidZadostISZR is never null.
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (AiseoCtiAifo2.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == AiseoCtiAifo2.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    // The code line is written for every detail, even when origin and recipient
                    // are both absent.
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                case AiseoCtiAifo2.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case AiseoCtiAifo2.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case AiseoCtiAifo2.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            // The row id loaded by the lookup drives the WHERE clause of this update, so exactly
            // that row is changed.
            vLogProvozni.Ulozit();

            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    // Example: with ISZR text T and Zprava Z, the body ends "Znění odpovědi
                    // ISZR:", T, two line breaks, then Z.
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// AiseoZtotozneni handler, the last of the typed handlers. Its logic matches the generic
        /// handler below except that it reads the properties directly instead of by reflection.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, AiseoZtotozneni.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            // Parsing and lookup come first, so a response for an unknown request leaves the table
            // untouched.
            var vLogProvozni = new KZR.Business.LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            vLogProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            vLogProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (AiseoZtotozneni.StatusTypeVysledekDetail vDetail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (vDetail.VysledekSubKod == AiseoZtotozneni.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        jeZadostOk = true;
                    }
                    if (vDetail.Puvodce != null)
                    {
                        sb.Append(string.Format("Původce zprávy: {0}{1}", vDetail.Puvodce.Item, Environment.NewLine));
                    }
                    if (vDetail.Prijemce != null)
                    {
                        sb.Append(string.Format("Přijemce zprávy: {0}{1}", vDetail.Prijemce.Item, Environment.NewLine));
                    }
                    sb.Append(string.Format("    {0} - {1}{2}{2}", vDetail.VysledekSubKod, vDetail.VysledekPopis, Environment.NewLine));
                }
            }
            // Example: two details with no origin or recipient produce two code lines with blank
            // lines between them, stored as the ISZR text.
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // Result mapping for the identification service; an unlisted code keeps the stored
            // status and the mail flag.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case AiseoZtotozneni.VysledekKodType.OK:
                    if (jeAsync)
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    else
                        vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                    doplnitDoSmtp = false;
                    break;
                case AiseoZtotozneni.VysledekKodType.VAROVANI:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                    break;
                case AiseoZtotozneni.VysledekKodType.CHYBA:
                    vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                    break;
                default:
                    break;
            }
            vLogProvozni.Ulozit();

            // The same below-50 gate as every other handler, applied to the event type read from
            // this row.
            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }

                }
            }
        }

        /// <summary>
        /// Obecná metoda pro doplnění informace do existujícího záznamu LogProvozni pro všechny typy odpovědí z ISZR (pomocí reflexe).
        /// </summary>
        /// <typeparam name="TOdpovedInfo">Typ odpovědi (např. OdpovedInfoType z libovolné služby)</typeparam>
        /// <param name="prihlasovaciToken">Token pro odesílání e-mailů v případě chyb</param>
        /// <param name="odpovedInfoType">Odpověď z ISZR</param>
        /// <param name="jeAsync">Zda jde o asynchronní zpracování</param>
        public static void DoplneniInformaceDoExistujicihoLogProvozni<TOdpovedInfo>(PrihlasovaciToken prihlasovaciToken, TOdpovedInfo odpovedInfoType, bool jeAsync = false)
        {
            // Works for any response type whose public properties carry the names used below. The
            // type is taken from TOdpovedInfo, the static type argument, so calling it with object
            // as T finds no properties and throws ArgumentException. When a typed handler above
            // matches the argument exactly, C# prefers that non-generic method over this one.
            bool doplnitDoSmtp = true;
            bool jeZadostOk = true;
            var type = typeof(TOdpovedInfo);

            // GetProperty looks up public properties by exact, case-sensitive name, so a response
            // type must spell these four properties exactly this way.
            PropertyInfo agendaZadostIdProp = type.GetProperty("AgendaZadostId");
            PropertyInfo casOdpovediProp = type.GetProperty("CasOdpovedi");
            PropertyInfo iszrZadostIdProp = type.GetProperty("IszrZadostId");
            PropertyInfo statusProp = type.GetProperty("Status");

            // All four properties are required; a type missing any one of them is rejected before
            // any database access.
            if (agendaZadostIdProp == null || casOdpovediProp == null || iszrZadostIdProp == null || statusProp == null)
            {
                throw new ArgumentException($"Typ {type.Name} nemá požadované vlastnosti (AgendaZadostId, CasOdpovedi, IszrZadostId, Status)");
            }

            // A null AgendaZadostId becomes a null string here, and new Guid(null) below then
            // throws ArgumentNullException.
            var agendaZadostId = agendaZadostIdProp.GetValue(odpovedInfoType)?.ToString();
            // The value is unboxed to DateTime. A null value throws NullReferenceException, and a
            // boxed value of another type throws InvalidCastException.
            var casOdpovedi = (DateTime)casOdpovediProp.GetValue(odpovedInfoType);
            var iszrZadostId = iszrZadostIdProp.GetValue(odpovedInfoType)?.ToString();
            // Status may be null. The whole status block is then skipped, leaving the stored
            // status, a null text and the mail flag set.
            var status = statusProp.GetValue(odpovedInfoType);

            // Loads the row exactly as the typed handlers do, with the same DataException when
            // zero or several rows match.
            var vLogProvozni = new Business.LogProvozni(new Guid(agendaZadostId));
            vLogProvozni.DatumOdpovedi = casOdpovedi;
            vLogProvozni.UidZadostISZR = new Guid(iszrZadostId ?? Guid.Empty.ToString());

            StringBuilder sb = new StringBuilder();

            // Práce se statusem
            if (status != null)
            {
                // Uses the runtime type of the status object, so the concrete status class of the
                // response is inspected rather than TOdpovedInfo.
                var statusType = status.GetType();
                var vysledekDetailProp = statusType.GetProperty("VysledekDetail");
                var vysledekKodProp = statusType.GetProperty("VysledekKod");

                if (vysledekDetailProp != null)
                {
                    // Only an array is accepted. A collection of another kind yields null through
                    // the as cast, and its details are skipped.
                    var vysledekDetail = vysledekDetailProp.GetValue(status) as System.Array;
                    if (vysledekDetail != null)
                    {
                        // Each element is inspected by its own runtime type, so a mixed array
                        // still formats every element it can.
                        foreach (var detail in vysledekDetail)
                        {
                            var detailType = detail.GetType();
                            var vysledekSubKodProp = detailType.GetProperty("VysledekSubKod");
                            var vysledekPopisProp = detailType.GetProperty("VysledekPopis");
                            var puvodceProp = detailType.GetProperty("Puvodce");
                            var prijemceProp = detailType.GetProperty("Prijemce");

                            // A missing VysledekSubKod property gives null, which string.Format
                            // writes as an empty string before " - ".
                            var vysledekSubKod = vysledekSubKodProp?.GetValue(detail);
                            var puvodce = puvodceProp?.GetValue(detail);
                            if (puvodce != null)
                            {
                                // Reads the Item property of the origin object; if it has none,
                                // the line still appears with an empty value.
                                var puvodceValue = GetSystemTypeItem(puvodce);
                                sb.Append(string.Format("Původce zprávy: {0}{1}", puvodceValue, Environment.NewLine));
                            }
                            var prijemce = prijemceProp?.GetValue(detail);
                            if (prijemce != null)
                            {
                                var prijemceValue = GetSystemTypeItem(prijemce);
                                sb.Append(string.Format("Přijemce zprávy: {0}{1}", prijemceValue, Environment.NewLine));
                            }
                            // A missing or null description becomes an empty string, so the line
                            // reads "    <subcode> - ".
                            var vysledekPopis = vysledekPopisProp?.GetValue(detail)?.ToString() ?? string.Empty;
                            sb.Append(string.Format("    {0} - {1}{2}{2}", vysledekSubKod, vysledekPopis, Environment.NewLine));
                        }
                    }
                }

                if (vysledekKodProp != null)
                {
                    var vysledekKod = vysledekKodProp.GetValue(status);
                    // Matches on the code's text, so an enum member named exactly OK, VAROVANI or
                    // CHYBA maps as in the typed handlers. Any other text, or a null code, falls
                    // to default.
                    switch (vysledekKod?.ToString())
                    {
                        case "OK":
                            if (jeAsync)
                                vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                            else
                                vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.OK;
                            doplnitDoSmtp = false;
                            break;
                        case "VAROVANI":
                            vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Varovani;
                            break;
                        case "CHYBA":
                            vLogProvozni.ISZROdpovedStatus = Enums.enISZROdpovedStatus.Chyba;
                            break;
                        default:
                            break;
                    }
                }
            }

            // Here the text is assigned after the switch, whereas the typed handlers assign it
            // before; the saved result is the same.
            if (string.IsNullOrWhiteSpace(sb.ToString()))
            {
                vLogProvozni.ISZRStatusPopis = null;
            }
            else
            {
                vLogProvozni.ISZRStatusPopis = sb.ToString();
            }

            // Same save as the typed handlers: an Update of all columns keyed by the loaded id.
            vLogProvozni.Ulozit();

            // Mail building from here on is identical to the typed handlers, including the
            // below-50 gate and the " - CHYBA" subject variant.
            if ((short)vLogProvozni.TypUdalosti < 50)
            {
                StringBuilder zprava = new StringBuilder();
                zprava.Append("UID žádosti: " + vLogProvozni.UidZadost + Environment.NewLine);
                zprava.Append("UID žádosti ISZR: " + vLogProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                zprava.Append("Stav odpovědi: " + vLogProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!String.IsNullOrEmpty(vLogProvozni.ISZRStatusPopis))
                {
                    zprava.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    zprava.Append(vLogProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + vLogProvozni.Zprava);
                }

                if (doplnitDoSmtp)
                {
                    if (jeZadostOk == false)
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti) + " - CHYBA", (short)vLogProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, zprava.ToString(), "IDM, KZR - " + Spol.DejNazev(vLogProvozni.TypUdalosti), (short)vLogProvozni.TypUdalosti);
                    }
                }
            }
        }

        /// <summary>
        /// Returns the value of the object's public Item property, or null when the object is null
        /// or has no such property.
        /// </summary>
        private static object GetSystemTypeItem(object systemType)
        {
            if (systemType == null) return null;
            var systemTypeType = systemType.GetType();
            var itemProp = systemTypeType.GetProperty("Item");
            return itemProp?.GetValue(systemType);
        }

        /// <summary>
        /// Writes the instance to idm_log_provozni, choosing Insert or Update from IdLogProvozni.
        /// Every database error is rethrown as a DataException naming the table.
        /// </summary>
        public void Ulozit()
        {
            try
            {
                // Takes its own connector for the KZR store rather than the one held in
                // _dataConnector.
                DataConnector dataConnector = DataConnector.GetInstance(SQLConfig.enUloziste.KZR);
                // An id still at Defaults.DefaultInt means the row has never been stored; any
                // other id is treated as the key of an existing row.
                if (this.IdLogProvozni == Defaults.DefaultInt)
                {
                    // cmdLogProvozni has already added the thirteen parameters in the column order
                    // of this INSERT, and the using block disposes the command.
                    using (OleDbCommand vCmd = cmdLogProvozni(dataConnector))
                    {
                        // The thirteen ? placeholders match the thirteen parameters by position,
                        // so the column list and the Add calls in cmdLogProvozni must keep the
                        // same order.
                        vCmd.CommandText = "Insert Into idm_log_provozni (" +
                        "id_zamestnanec, id_ais, kod_agenda, kod_cinnosti, " +
                        "datum_zadosti, datum_odpovedi, uid_zadost_iszr, uid_zadost, sluzba, zprava, typ_udalosti, iszr_odpoved_status, iszr_status_popis" +
                        ") Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
                        // GetIdentity runs the insert, and its int result becomes IdLogProvozni,
                        // so a second Ulozit on the same instance updates instead of inserting
                        // again.
                        IdLogProvozni = dataConnector.GetIdentity(vCmd);
                    }
                }
                else
                {
                    // The same thirteen parameters serve the UPDATE, which lists the columns in
                    // the same order as the INSERT.
                    using (OleDbCommand vCmd = cmdLogProvozni(dataConnector))
                    {
                        // There are fourteen placeholders: thirteen for the SET list and a last
                        // one for the WHERE clause.
                        vCmd.CommandText = "Update idm_log_provozni Set " +
                            "id_zamestnanec = ?, id_ais = ?, kod_agenda = ?, kod_cinnosti = ?, " +
                            "datum_zadosti = ?, datum_odpovedi = ?, uid_zadost_iszr = ?, uid_zadost = ?, sluzba = ?, zprava = ?, typ_udalosti = ?, iszr_odpoved_status = ?, iszr_status_popis = ? " +
                            "Where id_log_provozni = ?";
                        // Added after the shared parameters because it must fill the fourteenth,
                        // final placeholder in the WHERE clause.
                        vCmd.Parameters.Add("@idLogProvozni", OleDbType.Integer).Value = IdLogProvozni;
                        // The affected-row count is not checked, so an id with no matching row
                        // completes without error.
                        dataConnector.ExecuteNonQuery(vCmd);
                    }
                }
            }
            catch (Exception vyjimka)
            {
                // Wraps any failure from either branch, keeping the original exception as the
                // inner one.
                throw new DataException("Chyba při ukládání dat do tabulky idm_log_provozni.", vyjimka);
            }
        }

        /// <summary>
        /// Creates a command with the thirteen positional parameters shared by the Insert and the
        /// Update, in the order of the column list. The caller sets CommandText and owns the
        /// returned command.
        /// </summary>
        private OleDbCommand cmdLogProvozni(DataConnector dataConnector)
        {
            OleDbCommand vCmd = dataConnector.GetNewCommand();
            // Null and any id below 1 are both sent as DBNull, so for example 0 is stored as NULL
            // while 7 is stored as 7.
            if (this.IdZamestnanec == null || this.IdZamestnanec < 1)
                vCmd.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = DBNull.Value;
            else
                vCmd.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = this.IdZamestnanec;
            // id_ais is always sent as the plain int, including 0 for an instance that never set
            // it.
            vCmd.Parameters.Add("@idAis", OleDbType.Integer).Value = this.IdAis;
            vCmd.Parameters.Add("@kodAgenda", OleDbType.VarChar, 15).Value = this.KodAgenda;
            // The parameter labelled @kodAgendovaRole carries KodCinnosti into kod_cinnosti; only
            // its position matters.
            vCmd.Parameters.Add("@kodAgendovaRole", OleDbType.VarChar, 15).Value = this.KodCinnosti;

            // The request date is sent as DateTime, so an instance that never set it sends
            // DateTime.MinValue.
            vCmd.Parameters.Add("@datumZadosti", OleDbType.Date).Value = this.DatumZadosti;
            vCmd.Parameters.Add("@datumOdpovedi", OleDbType.Date).Value = this.DatumOdpovedi;

            // The ISZR id precedes uid_zadost here, just as uid_zadost_iszr precedes uid_zadost in
            // both column lists.
            vCmd.Parameters.Add("@uidZadostISZR", OleDbType.Guid).Value = this.UidZadostISZR;
            vCmd.Parameters.Add("@uidZadost", OleDbType.Guid).Value = this.UidZadost;
            // The declared sizes 15, 15, 5, 255 and 8000 set the parameter lengths for the
            // character columns.
            vCmd.Parameters.Add("@sluzba", OleDbType.VarChar, 5).Value = this.Sluzba;
            vCmd.Parameters.Add("@zprava", OleDbType.VarChar, 255).Value = this.Zprava;
            // Both enums are sent as their numeric value: the event type as a smallint, and the
            // status cast to short into an Integer parameter.
            vCmd.Parameters.Add("@typUdalosti", OleDbType.SmallInt).Value = (short)this.TypUdalosti;
            vCmd.Parameters.Add("@iszrOdpovedStatus", OleDbType.Integer).Value = (short)this.ISZROdpovedStatus;
            // The longest field, holding the multi-line detail text assembled by the handlers.
            vCmd.Parameters.Add("@iszrStatusPopis", OleDbType.VarChar, 8000).Value = this.ISZRStatusPopis;

            // Returned without CommandText; Ulozit sets the SQL and, for the update, appends the
            // id parameter last.
            return vCmd;
        }
    }
}

/*
 * Keeps one row of the idm_log_provozni table in step with an object: a row is inserted when an
 * event or request is logged, read back by its id or by its request UID, and updated when the
 * answer arrives. The public constructors that take a login token or an event type fill the
 * fields, call Ulozit and may send mail through SmtpMail. The static
 * DoplneniInformaceDoExistujicihoLogProvozni overloads reload the row by AgendaZadostId, add the
 * answer time, remote UID, detail text and status, save the row and mail when the result is not
 * OK. Ulozit chooses INSERT or UPDATE by whether IdLogProvozni still holds Defaults.DefaultInt,
 * and cmdLogProvozni builds the positional parameters both statements share. Whether mail goes out
 * depends on the numeric event type: 50 or more mails on creation through the token path, and
 * below 50 mails on a non-OK answer.
 */
using Syvafen.Core;
using Syvafen.Core.Business;
using Syvafen.Core.Data;
using static Syvafen.Core.Data.SQLConfig;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.ISZR;
using System;
using System.Data;
using System.Data.OleDb;
using System.Text;
using DataException = Syvafen.Core.Exceptions.DataException;

namespace Syvafen.IDM.Business
{
    /// <summary>
    /// Zaznam o ulozeni do provozniho logu
    /// </summary>
    public class LogProvozni
    {
        #region private members
        /// <summary>
        /// Jednoznačná identifikace provozního logu
        /// </summary>
        private int _idLogProvozni = Defaults.DefaultInt;
        /// <summary>
        /// Jednoznačná identifikace zaměstnance v IdM
        /// </summary>
        private int? _idZamestnanec = null;
        /// <summary>
        /// Jednoznačná identifikace AIS v IdM
        /// </summary>
        private int _idAis;
        /// <summary>
        /// Datum odpovědi komponenty z ISZR
        /// </summary>
        private DateTime? _datumOdpovedi = null;
        /// <summary>
        /// Datum žádosti/zaznamu logu
        /// </summary>
        private DateTime _datumZadosti;
        /// <summary>
        /// Status odpovědi z ISZR - pouze pokud je jednoznačně v pidg_response
        /// </summary>
        private enISZROdpovedStatus _iszrOdpovedStatus = enISZROdpovedStatus.BezOdpovedi;
        /// <summary>
        /// Popis statu odpovědi z ISZR
        /// </summary>
        private string _iszrStatusPopis;
        /// <summary>
        /// Kód agendy
        /// </summary>
        private string _kodAgenda = null;
        /// <summary>
        /// Kód agendové role
        /// </summary>
        private string _kodCinnosti = null;
        /// <summary>
        /// uiD požadavku do ISZR v rámci agendové tabulky
        /// </summary>
        private Guid? _uidZadost = null;
        /// <summary>
        /// UID požadavku v ISZR
        /// </summary>
        private Guid? _uidZadostISZR = null;
        /// <summary>
        /// Kód služby v ISZR
        /// </summary>
        private string _sluzba = null;
        /// <summary>
        /// Zpráva (informace) v logu, může obsahovat dodatečné informace o chybě apd.
        /// </summary>
        private string _zprava = null;
        /// <summary>
        /// Typ události - dle enumu enTypUdalosti
        /// </summary>
        private enTypUdalosti _typUdalosti;
        #endregion

        #region private properties
        /// <summary>
        /// Data Connecter
        /// </summary>
        private DataConnector _dataConnector = DataConnector.GetInstance(enUloziste.InterniDB);
        #endregion

        #region public properties
        /// <summary>
        /// Jednoznačná identifikace provozního logu
        /// </summary>
        public int IdLogProvozni
        {
            get { return _idLogProvozni; }
            // Only naplnit(DataRow) and Ulozit assign this. While it equals Defaults.DefaultInt
            // the object has no stored row and Ulozit inserts one; once it is set, Ulozit updates
            // the row with that id.
            private set { _idLogProvozni = value; }
        }

        /// <summary>
        /// Jednoznačná identifikace zaměstnance v IdM
        /// </summary>
        public int? IdZamestnanec
        {
            get { return _idZamestnanec; }
            // cmdLogProvozni writes null and any value below 1 as database NULL, so an id of 0 or
            // a negative id is never stored in the column.
            set { _idZamestnanec = value; }
        }

        /// <summary>
        /// Jednoznačná identifikace AIS v IdM
        /// </summary>
        public int IdAis
        {
            get { return _idAis; }
            // Filled by resolving an AIS code through Ais.FillObjectByAisCode, or from the id_ais
            // column when a row is read; naplnit(DataRow) needs that column to be non-null.
            set { _idAis = value; }
        }

        /// <summary>
        /// Datum odpovědi komponenty z ISZR
        /// </summary>
        public DateTime? DatumOdpovedi
        {
            get { return _datumOdpovedi; }
            // Stays null on a newly logged request; the answer-recording overloads copy
            // CasOdpovedi into it before they save.
            set { _datumOdpovedi = value; }
        }

        /// <summary>
        /// Datum žádosti/zaznamu logu
        /// </summary>
        public DateTime DatumZadosti
        {
            get { return _datumZadosti; }
            // The token and event constructors take this from the data connector's
            // getServerDateTime. Reading a row whose datum_zadosti is NULL fails, because
            // Convert.ToDateTime cannot convert DBNull.
            set { _datumZadosti = value; }
        }

        /// <summary>
        /// Status odpovědi z ISZR - pouze pokud je jednoznačně v pidg_response
        /// </summary>
        public enISZROdpovedStatus ISZROdpovedStatus
        {
            get { return _iszrOdpovedStatus; }
            // Set to BezOdpovedi when a request is logged through the token path, later to OK,
            // JeVAsynchronnimZpracovani, Varovani, Chyba or ChybaISZR by the methods that record
            // an answer. It is stored as an integer column and cast back after Convert.ToInt32.
            set { _iszrOdpovedStatus = value; }
        }

        /// <summary>
        /// Popis statu odpovědi z ISZR
        /// </summary>
        public string ISZRStatusPopis
        {
            get { return _iszrStatusPopis; }
            // Holds the text built from the answer's detail list, or the text passed to the
            // web-service error method. It is null when no detail text was built, and it is sent
            // through a parameter declared with size 8000.
            set { _iszrStatusPopis = value; }
        }

        /// <summary>
        /// Kód agendy
        /// </summary>
        public string KodAgenda
        {
            get { return _kodAgenda; }
            // Sent through a VarChar parameter of size 15; the event constructor sets it to an
            // empty string rather than leaving it null.
            set { _kodAgenda = value; }
        }

        /// <summary>
        /// Kód agendové role
        /// </summary>
        public string KodCinnosti
        {
            get { return _kodCinnosti; }
            // Shares the size 15 with KodAgenda and is written to the kod_cinnosti column; the
            // parameter is named @kodAgendovaRole, but OleDb binds by position, so the name does
            // not affect where the value goes.
            set { _kodCinnosti = value; }
        }


        /// <summary>
        /// Kód služby v ISZR
        /// </summary>
        public string Sluzba
        {
            // Sent through a VarChar parameter of size 5; the event constructor stores an empty
            // string here.
            get { return _sluzba; }
            set { _sluzba = value; }
        }


        /// <summary>
        /// Zpráva (informace) v logu, může obsahovat dodatečné informace o chybě apd.
        /// </summary>
        public string Zprava
        {
            // Sent through a VarChar parameter of size 255. Mail bodies append it after the status
            // description, and the answer-recording overloads include it only when detail text
            // exists.
            get { return _zprava; }
            set { _zprava = value; }
        }

        /// <summary>
        /// Typ události - dle enumu enTypUdalosti
        /// </summary>
        public enTypUdalosti TypUdalosti
        {
            // Its numeric value decides mailing. The token path mails on creation when it is 50 or
            // more, and the answer-recording overloads mail only when it is below 50. It is saved
            // as SmallInt and read back through Convert.ToInt16.
            get { return _typUdalosti; }
            set { _typUdalosti = value; }
        }
        #endregion

        #region public methods
        /// <summary>
        /// Vytvori novy objekt LOGu a naplni ho z radku databaze
        /// </summary>
        /// <param name="dataRow">Radek z tabulky provozniho logu. Pokud null, objekt se nenaplni.</param>
        public LogProvozni(DataRow dataRow)
        {
            // A null row leaves every field at its initializer, so IdLogProvozni stays
            // Defaults.DefaultInt and a later Ulozit would insert. This path never saves or mails,
            // and any conversion error from naplnit reaches the caller without being wrapped in
            // DataException.
            if (dataRow != null)
            {
                naplnit(dataRow);
            }
        }

        /// <summary>
        /// Primarni konstruktor, vypocita se identifikace aplikace, pokud je v tokenu
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="autorizacniToken"></param>
        /// <param name="typUdalosti"></param>
        /// <param name="zprava"></param>
        /// <param name="sluzba"></param>
        /// <param name="uidZadost"></param>
        public LogProvozni(
            PrihlasovaciToken prihlasovaciToken,
            AutorizacniToken autorizacniToken,
            enTypUdalosti typUdalosti,
            string zprava,
            string sluzba,
            Guid? uidZadost)
        {
            // The agenda and activity codes come from the authorization token; everything else
            // runs as in the overload with explicit codes. A null autorizacniToken throws
            // NullReferenceException before anything is saved.
            this.naplnit(prihlasovaciToken, autorizacniToken.KodAgenda, autorizacniToken.KodCinnosti, typUdalosti, zprava, sluzba, uidZadost);
        }

        /// <summary>
        /// Primarni konstruktor, vypocita se identifikace aplikace, pokud je v tokenu
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="kodAgenda"></param>
        /// <param name="kodCinnosti"></param>
        /// <param name="typUdalosti"></param>
        /// <param name="zprava"></param>
        /// <param name="sluzba"></param>
        /// <param name="uidZadost"></param>
        public LogProvozni(
            PrihlasovaciToken prihlasovaciToken,
            string kodAgenda,
            string kodCinnosti,
            enTypUdalosti typUdalosti,
            string zprava,
            string sluzba,
            Guid? uidZadost)
        {
            // Delegates to the token-based naplnit, which inserts a new row and may mail, so
            // constructing the object already has database and mail effects.
            this.naplnit(prihlasovaciToken, kodAgenda, kodCinnosti, typUdalosti, zprava, sluzba, uidZadost);
        }

        /// <summary>
        /// Sekundarni konstruktor
        /// </summary>
        /// <param name="typUdalosti"></param>
        /// <param name="zprava"></param>
        /// <param name="kodAis"></param>
        /// <param name="idZamestnanec"></param>
        public LogProvozni(
            enTypUdalosti typUdalosti,
            string zprava,
            int kodAis,
            int? idZamestnanec)
        {
            // Fills the fields directly instead of through naplnit. The codes and the service
            // become empty strings, UidZadost stays null, and the status stays BezOdpovedi from
            // the field initializer.
            this.DatumZadosti = this._dataConnector.getServerDateTime();
            this.IdZamestnanec = idZamestnanec;
            this.Zprava = zprava;
            this.TypUdalosti = typUdalosti;
            this.KodAgenda = string.Empty;
            this.KodCinnosti = string.Empty;
            this.Sluzba = string.Empty;
            // The stored id_ais is whatever IdAis the Ais lookup by kodAis leaves on the Ais
            // object.
            var ais = new Ais();
            ais.FillObjectByAisCode(kodAis);
            this.IdAis = ais.IdAis;
            // The save comes before the mail, so an exception from Ulozit stops the mail. Unlike
            // the token path, this constructor mails for every event type, with no check on the
            // value 50.
            this.Ulozit();
            // The subject is the fixed prefix followed by the text Spol.DejNazev returns for the
            // event type, and the event type is also passed on as a short.
            SmtpMail.OdesliMaily(kodAis, this.Zprava, "IDM, KZR - " + Spol.DejNazev(this.TypUdalosti), (short)this.TypUdalosti);
        }

        /// <summary>
        /// NACITA JEDEN LOG PODLE ZADANÉHO ID_LOG_PROVOZNI
        /// </summary>
        /// <param name="idLogProvozni"></param>
        public LogProvozni(int idLogProvozni)
        {
            // Loads one existing row by its primary key. OleDb binds the single ? placeholder by
            // position to the one parameter added before it.
            try
            {
                OleDbCommand cmd = this._dataConnector.GetNewCommand();
                cmd.CommandType = System.Data.CommandType.Text;
                cmd.Parameters.Add("@idLogProvozni", OleDbType.Integer).Value = idLogProvozni;
                cmd.CommandText = "SELECT * from idm_log_provozni WHERE id_log_provozni = ?";
                DataTable dt = this._dataConnector.GetData(cmd);

                // Exactly one row is required. Zero rows or several rows raise a DataException,
                // but that throw sits inside the try, so the catch wraps it: callers see the
                // generic selection message, and the row-count message is in InnerException.
                if (dt.Rows.Count == 1)
                {
                    this.naplnit(dt.Rows[0]);
                }
                else
                {
                    throw new DataException("Nebyl nalezen jednoznačný provozní log pro id_log_provozni = " + idLogProvozni + " Počet nalezených záznamů = " + dt.Rows.Count);
                }
            }
            catch (Exception ex)
            {
                // Every failure, including connector errors and column-conversion errors from
                // naplnit, leaves as a DataException with the original exception inside it.
                throw new DataException("Chyba při výběru dat z tabulky idm_log_provozni", ex);
            }
        }
        #endregion

        #region public properties
        /// <summary>
        /// UID zaznamu souvisejici s URP agendou
        /// </summary>
        public Guid? UidZadost
        {
            // The key the answer-recording methods use to find the row again: they parse
            // AgendaZadostId into a Guid, and the private constructor selects on uid_zadost.
            get { return _uidZadost; }
            set { _uidZadost = value; }
        }

        /// <summary>
        /// UID požadavku v ISZR
        /// </summary>
        public Guid? UidZadostISZR
        {
            // Set from IszrZadostId when an answer arrives. A missing id is stored as Guid.Empty,
            // not as NULL.
            get { return _uidZadostISZR; }
            set { _uidZadostISZR = value; }
        }
        #endregion

        /// <summary>
        /// Private, so it is reachable only from this class, where the answer-recording methods use
        /// it to reload a logged request. It runs a query and throws DataException unless exactly
        /// one row matches.
        /// </summary>
        private LogProvozni(Guid uidZadost)
        {
            naplnit(uidZadost);
        }

        /// <summary>
        /// Follows the same single-row rule as the id constructor. When zero rows or two or more
        /// rows match uid_zadost, the throw is caught and rewrapped, so the count appears only in
        /// the inner exception.
        /// </summary>
        private void naplnit(Guid uidZadost)
        {
            try
            {
                OleDbCommand cmd = _dataConnector.GetNewCommand();
                cmd.CommandType = System.Data.CommandType.Text;
                // The parameter is typed OleDbType.Guid, so the comparison is made against the
                // GUID value and not against a text form of it.
                cmd.Parameters.Add("@uidZadost", OleDbType.Guid).Value = uidZadost;
                cmd.CommandText = "SELECT * from idm_log_provozni WHERE uid_zadost = ?";
                DataTable dt = _dataConnector.GetData(cmd);

                if (dt.Rows.Count == 1)
                {
                    // naplnit(DataRow) sets IdLogProvozni from the row, which makes the caller's
                    // later Ulozit an UPDATE of this same row.
                    naplnit(dt.Rows[0]);
                }
                else
                {
                    throw new DataException("Nebyl nalezen jednoznačný provozní log pro uid_zadost = " + uidZadost + " Počet nalezených záznamů = " + dt.Rows.Count);
                }
            }
            catch (Exception ex)
            {
                throw new DataException("Chyba při výběru dat z tabulky idm_log_provozni", ex);
            }
        }

        /// <summary>
        /// Copies every column of idm_log_provozni into the properties. id_log_provozni and id_ais
        /// go through .Value, so NULL there throws InvalidOperationException; datum_zadosti,
        /// typ_udalosti and iszr_odpoved_status go through Convert and throw InvalidCastException
        /// on DBNull; the remaining columns go through DAKonverze.
        /// </summary>
        private void naplnit(DataRow row)
        {
            IdLogProvozni = DAKonverze.ToInt32(row, "id_log_provozni").Value;
            IdZamestnanec = DAKonverze.ToInt32(row["id_zamestnanec"]);
            IdAis = DAKonverze.ToInt32(row["id_ais"]).Value;
            KodAgenda = DAKonverze.ToString(row["kod_agenda"]);
            KodCinnosti = DAKonverze.ToString(row["kod_cinnosti"]);
            DatumZadosti = Convert.ToDateTime(row["datum_zadosti"]);
            DatumOdpovedi = DAKonverze.ToDateTime(row["datum_odpovedi"]);
            UidZadost = DAKonverze.ToGUID(row["uid_zadost"]);
            UidZadostISZR = DAKonverze.ToGUID(row["uid_zadost_iszr"]);
            Sluzba = DAKonverze.ToString(row["sluzba"]);
            Zprava = DAKonverze.ToString(row["zprava"]);
            // An enum cast does not check that the stored number is a defined member, so any value
            // that fits the target type is accepted as it stands.
            TypUdalosti = (enTypUdalosti)Convert.ToInt16(row["typ_udalosti"]);
            ISZROdpovedStatus = (enISZROdpovedStatus)Convert.ToInt32(row["iszr_odpoved_status"]);
            ISZRStatusPopis = DAKonverze.ToString(row["iszr_status_popis"]);
        }

        /// <summary>
        /// Shared by both token constructors. It stamps the server time, takes the employee id from
        /// the login token, resolves the token's AIS code to an id, resets the status to
        /// BezOdpovedi and inserts a new row, because IdLogProvozni is still Defaults.DefaultInt on
        /// a fresh object.
        /// </summary>
        private void naplnit(
            PrihlasovaciToken prihlasovaciToken,
            string kodAgenda,
            string kodCinnosti,
            enTypUdalosti typUdalosti,
            string zprava,
            string sluzba,
            Guid? uidZadost)
        {
            this._datumZadosti = this._dataConnector.getServerDateTime();
            this._idZamestnanec = prihlasovaciToken.IdZamestnanec;
            var ais = new Ais();
            ais.FillObjectByAisCode(prihlasovaciToken.KodAis);
            this._idAis = ais.IdAis;
            this._kodAgenda = kodAgenda;
            this._kodCinnosti = kodCinnosti;
            this._typUdalosti = typUdalosti;
            this._zprava = zprava;
            // This uid is later the lookup key for the answer-recording overloads; if it is null,
            // no later AgendaZadostId can match this row.
            this._uidZadost = uidZadost;
            this._iszrOdpovedStatus = enISZROdpovedStatus.BezOdpovedi;
            this._sluzba = sluzba;
            // The save comes before the mail, so a failed insert throws and no mail goes out.
            this.Ulozit();
            // Only event types numbered 50 or higher mail here; lower ones can be mailed later,
            // when one of the overloads records a non-OK answer.
            if ((short)(this.TypUdalosti) >= 50)
            {
                // The body is ISZRStatusPopis, a blank line, then Zprava. On a freshly logged
                // request the description has not been assigned, and string concatenation treats
                // null as empty, so the body starts with two line breaks.
                SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, this.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + this.Zprava, "IDM, KZR - požadavek na data", (short)this.TypUdalosti);
            }
        }

        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - OK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="odpovedInfoType"></param>
        /// <param name="jeAsync"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, ISZR.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Records the answer to a request logged earlier. It reloads the row whose uid_zadost
            // equals AgendaZadostId, sets the answer time, remote UID, detail text and status,
            // updates the row, then may mail. These two local flags steer mailing, and only an OK
            // result clears odeslatMailChybaFronta.
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            // new Guid throws ArgumentNullException for a null id and FormatException for a
            // malformed one, and the private constructor throws DataException unless exactly one
            // row matches; in each of these cases nothing is saved or mailed.
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // A null IszrZadostId falls back to the text of Guid.Empty, so the column receives
            // that value rather than NULL.
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            // VysledekDetail may be null; then no detail text is built, and the description is set
            // to null below.
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (detail.VysledekSubKod == ISZR.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    if (detail.Puvodce != null)
                    {
                        // Each detail adds an optional originator line, an optional recipient
                        // line, then an indented sub-code and description followed by a blank
                        // line.
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    // Example: one detail with Puvodce.Item "A", no Prijemce, sub-code
                    // PREKROCENSEZNAM and description "d" yields "Původce zprávy: A", a newline,
                    // four spaces, "PREKROCENSEZNAM - d" and two newlines.
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            // Each detail appends at least " - ", so the text is blank only when the list is null
            // or empty; in that case NULL is stored instead of an empty string.
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            // A result code other than OK, VAROVANI or CHYBA matches no case and leaves the status
            // as it was read from the row, for example BezOdpovedi if the row came from the token
            // path.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case ISZR.VysledekKodType.OK:
                    // With jeAsync an OK result is stored as JeVAsynchronnimZpracovani instead of
                    // OK; either way no mail is sent for it.
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    // Only this branch clears the mail flag, so a warning, an error or an
                    // unmatched code leads to a mail when the event type is below 50.
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            // The UPDATE binds every property, so columns this method did not touch are rewritten
            // with the values read from the row.
            logProvozni.Ulozit();

            // This method never mails for event types of 50 or more, whatever the result.
            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                // The body lists the local and remote UIDs and the status enum name, then, only
                // when detail text exists, that text followed by Zprava; without detail text
                // Zprava is left out.
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                if (odeslatMailChybaFronta)
                {
                    // odeslatMailBezChyb picks OdesliMaily with the plain subject; otherwise
                    // OdesliMailyChybaWS is called and " - CHYBA" is added to the subject.
                    if (odeslatMailBezChyb)
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }

        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - OK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="odpovedInfoType"></param>
        /// <param name="jeAsync"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, ISZR.AsyncOdpovedZFronty.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Same flow for answers of the AsyncOdpovedZFronty type. Its result and sub-code enums
            // are separate types, so the comparisons use the ISZR.AsyncOdpovedZFronty members,
            // while the stored status still uses the shared enISZROdpovedStatus.
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            // The row lookup runs first; if AgendaZadostId matches no logged request, the
            // DataException leaves before any field is changed.
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // IszrZadostId must be null or parse as a Guid; any other text throws FormatException
            // after the row was loaded but before it was saved, so the stored row keeps its old
            // values.
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (detail.VysledekSubKod == ISZR.AsyncOdpovedZFronty.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    if (detail.Puvodce != null)
                    {
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            // Example: an answer with no details stores NULL in iszr_status_popis, so the mail
            // below carries only the UIDs and the status, without the message.
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                // Trace: an OK result with jeAsync false stores OK and sends nothing. A VAROVANI
                // result stores Varovani and, for an event type such as 10, sends a mail through
                // OdesliMaily.
                case ISZR.AsyncOdpovedZFronty.VysledekKodType.OK:
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.AsyncOdpovedZFronty.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.AsyncOdpovedZFronty.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            // An exception from Ulozit propagates as DataException and stops the mail, so a mail
            // is sent only after a successful update.
            logProvozni.Ulozit();

            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    // Zprava is the message stored when the request was logged, so the mail pairs
                    // the detail text with that original message.
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                if (odeslatMailChybaFronta)
                {
                    if (odeslatMailBezChyb)
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }

        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - OK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="odpovedInfoType"></param>
        /// <param name="jeAsync"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, ISZR.RppVypisSluzbu.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Records a RppVypisSluzbu answer by the same steps. Both flags are locals that start
            // true on every call, so nothing carries over between calls.
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // The remote UID is overwritten on every call, so recording a second answer for the
            // same request replaces the first UID.
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (detail.VysledekSubKod == ISZR.RppVypisSluzbu.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    if (detail.Puvodce != null)
                    {
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            // The description is replaced as a whole, not appended to: an answer without details
            // clears any earlier detail text on the row.
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            // The switch runs after the description is set, so the stored status and the stored
            // text always come from the same answer.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case ISZR.RppVypisSluzbu.VysledekKodType.OK:
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.RppVypisSluzbu.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.RppVypisSluzbu.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            logProvozni.Ulozit();

            // Trace: with TypUdalosti 60 nothing is mailed here, whatever the result; with 5 and a
            // CHYBA result a mail goes out.
            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                // An OK result, asynchronous or not, skips both mail calls.
                if (odeslatMailChybaFronta)
                {
                    if (odeslatMailBezChyb)
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }

        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - OK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="odpovedInfoType"></param>
        /// <param name="jeAsync"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, ISZR.RppVypisSeznamSluzeb.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Handles the RppVypisSeznamSluzeb answer type by the same steps as the other
            // overloads: reload by AgendaZadostId, fill in the answer, save, then mail on a non-OK
            // result for event types below 50.
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            // CasOdpovedi is copied as given; DatumZadosti from the logged row is left as it was.
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (detail.VysledekSubKod == ISZR.RppVypisSeznamSluzeb.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    if (detail.Puvodce != null)
                    {
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    // The sub-code is written through its enum name, so the mail shows the member
                    // name, such as PREKROCENSEZNAM, rather than a number.
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                // The StringBuilder is converted a second time here; the result equals the text
                // tested just above, because nothing appends in between.
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                case ISZR.RppVypisSeznamSluzeb.VysledekKodType.OK:
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    // Clearing this flag is the only way the OK case differs from the others in
                    // mailing.
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.RppVypisSeznamSluzeb.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.RppVypisSeznamSluzeb.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            // The row already has its id from the reload, so this is an UPDATE and never inserts a
            // second log row.
            logProvozni.Ulozit();

            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                // The status line prints the enum name, for example Varovani or Chyba, followed by
                // a blank line.
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                if (odeslatMailChybaFronta)
                {
                    if (odeslatMailBezChyb)
                    {
                        // The first argument is the AIS code from the caller's login token, not
                        // the id_ais stored on the row.
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }


        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - OK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="odpovedInfoType"></param>
        /// <param name="jeAsync"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, ISZR.RppVypisSeznamPusobnostiOvm.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Records a RppVypisSeznamPusobnostiOvm answer; apart from the enum types it compares
            // against, it matches the overloads above step by step.
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // Guid.Empty.ToString() gives a parsable Guid text, so the fallback never throws.
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            // Status is dereferenced without a check, so an answer whose Status is null throws
            // NullReferenceException after the row was loaded and nothing is saved.
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (detail.VysledekSubKod == ISZR.RppVypisSeznamPusobnostiOvm.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    // The originator and recipient lines appear only for details that carry them,
                    // so a detail without either gives just the indented result line.
                    if (detail.Puvodce != null)
                    {
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            // VAROVANI and CHYBA set the status but leave the mail flag set, so both are mailed
            // for event types below 50.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case ISZR.RppVypisSeznamPusobnostiOvm.VysledekKodType.OK:
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.RppVypisSeznamPusobnostiOvm.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.RppVypisSeznamPusobnostiOvm.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            // The saved row holds the answer time, remote UID, description and status set above,
            // together with all the values loaded from the row.
            logProvozni.Ulozit();

            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                // A null UidZadost prints as empty after the label, because concatenating a null
                // Guid? adds nothing.
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                if (odeslatMailChybaFronta)
                {
                    if (odeslatMailBezChyb)
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        // The error-mail variant gets the same body as the plain one; only the
                        // method and the " - CHYBA" subject suffix differ.
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }

        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - OK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="odpovedInfoType"></param>
        /// <param name="jeAsync"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, ISZR.RppVypisSeznamPusobnostiOvm3.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Records a RppVypisSeznamPusobnostiOvm3 answer using that type's own result and
            // sub-code enums; the stored fields, the save and the mail rules match the overloads
            // above.
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            // The reload uses the private Guid constructor, so the row must already exist from the
            // token path or from earlier code that stored the same uid_zadost.
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    // Sub-codes other than PREKROCENSEZNAM change no flag; they only add their
                    // line to the description.
                    if (detail.VysledekSubKod == ISZR.RppVypisSeznamPusobnostiOvm3.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    if (detail.Puvodce != null)
                    {
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            // IsNullOrWhiteSpace treats an empty builder and one holding only spaces or line
            // breaks alike, and both store NULL.
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                // For this answer type jeAsync still decides between OK and
                // JeVAsynchronnimZpracovani; the result code alone does not.
                case ISZR.RppVypisSeznamPusobnostiOvm3.VysledekKodType.OK:
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.RppVypisSeznamPusobnostiOvm3.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.RppVypisSeznamPusobnostiOvm3.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            // Saving happens before the mail check, so a non-OK answer is recorded even when the
            // event type stops the mail.
            logProvozni.Ulozit();

            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                // IsNullOrEmpty matches the null set above when there were no details, so the
                // detail block and Zprava are skipped together.
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                if (odeslatMailChybaFronta)
                {
                    if (odeslatMailBezChyb)
                    {
                        // The event type is cast to short for the mail call, matching the SmallInt
                        // column it is saved to.
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }

        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - OK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="odpovedInfoType"></param>
        /// <param name="jeAsync"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, ISZR.RppVypisSeznamAgend.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Records a RppVypisSeznamAgend answer; the row, the status mapping and the mail text
            // are handled as in the overloads above.
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            // DatumOdpovedi becomes non-null here, so the UPDATE writes the answer time into a
            // column that was null since the request was logged.
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    // This comparison uses the RppVypisSeznamAgend sub-code enum, not the one from
                    // any other answer type.
                    if (detail.VysledekSubKod == ISZR.RppVypisSeznamAgend.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    if (detail.Puvodce != null)
                    {
                        // detail.Puvodce.Item is interpolated with its ToString, so its text
                        // depends on the type Item holds.
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            // With no matching case, for example an unknown code, the row keeps its previous
            // status, but the new description and UIDs are still saved.
            switch (odpovedInfoType.Status.VysledekKod)
            {
                case ISZR.RppVypisSeznamAgend.VysledekKodType.OK:
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.RppVypisSeznamAgend.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.RppVypisSeznamAgend.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            // Any database error is rethrown by Ulozit as DataException, and this method does not
            // catch it.
            logProvozni.Ulozit();

            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                // Example body for a CHYBA answer with one detail: the two UID lines, "Stav
                // odpovědi: Chyba", the "Znění odpovědi ISZR:" label, the detail text, a blank
                // line, then Zprava.
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                if (odeslatMailChybaFronta)
                {
                    if (odeslatMailBezChyb)
                    {
                        // Which recipients get the mail is left to SmtpMail, which receives the
                        // AIS code and the event type as well as the subject and body.
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }

        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - OK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="odpovedInfoType"></param>
        /// <param name="jeAsync"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, ISZR.RppVypisOpravneniNaProvedeniSluzby.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Records a RppVypisOpravneniNaProvedeniSluzby answer by the same reload, fill, save
            // and mail sequence as the other overloads.
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            // The answer time comes from the remote answer, while the request time on the row came
            // from getServerDateTime when it was logged.
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // The stored UID is the one from the remote answer, which is distinct from the
            // uid_zadost the row was found by.
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (detail.VysledekSubKod == ISZR.RppVypisOpravneniNaProvedeniSluzby.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    if (detail.Puvodce != null)
                    {
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    // Each detail ends with two line breaks, so consecutive details are separated
                    // by one empty line in the mail.
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                // An OK result sets no error text of its own; any detail lines it carries are
                // still stored in the description.
                case ISZR.RppVypisOpravneniNaProvedeniSluzby.VysledekKodType.OK:
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.RppVypisOpravneniNaProvedeniSluzby.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.RppVypisOpravneniNaProvedeniSluzby.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            // Because the same object was loaded and saved, IdLogProvozni keeps the loaded id and
            // the UPDATE targets only that row.
            logProvozni.Ulozit();

            // The value 50 is compared to the int form of the enum; event types from 0 to 49
            // qualify.
            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                if (odeslatMailChybaFronta)
                {
                    if (odeslatMailBezChyb)
                    {
                        // The subject repeats the event-type text, so mails for one event type
                        // share a subject regardless of the answer status.
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }

        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - OK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="odpovedInfoType"></param>
        /// <param name="jeAsync"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, ISZR.RppVypisOpravneni.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Records a RppVypisOpravneni answer; it differs from the other overloads only in the
            // ISZR.RppVypisOpravneni enums it compares against.
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            // Assigning CasOdpovedi directly means a null answer time clears any earlier value
            // stored on the row.
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                // The loop keeps the order of the details, so the description lists them as the
                // answer delivered them.
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (detail.VysledekSubKod == ISZR.RppVypisOpravneni.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    if (detail.Puvodce != null)
                    {
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            // The choice between NULL and text is made once, after the loop, on the finished
            // string.
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                // The three case labels are the only result codes that change the status; the
                // switch has no default.
                case ISZR.RppVypisOpravneni.VysledekKodType.OK:
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.RppVypisOpravneni.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.RppVypisOpravneni.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            // One UPDATE statement carries all thirteen columns plus the id, as assembled in
            // cmdLogProvozni.
            logProvozni.Ulozit();

            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                // The UIDs are printed with the default Guid format, hyphenated digits without
                // braces.
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                if (odeslatMailChybaFronta)
                {
                    if (odeslatMailBezChyb)
                    {
                        // Both mail calls pass the same AIS code, body and event type; only the
                        // subject and the method differ.
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }
        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - OK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="odpovedInfoType"></param>
        /// <param name="jeAsync"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, ISZR.RppVypisOpravneni2.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Records a RppVypisOpravneni2 answer, using that type's own enums, with the same save
            // and mail rules as the other overloads.
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            // An AgendaZadostId that matches several rows is also rejected by the private
            // constructor, since it needs exactly one.
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    // The flag set here is read only in the mail section, after the row is saved.
                    if (detail.VysledekSubKod == ISZR.RppVypisOpravneni2.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    if (detail.Puvodce != null)
                    {
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            // A detail list with entries always yields text, so NULL here means the answer had no
            // details at all.
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                // JeVAsynchronnimZpracovani is chosen only when the caller passes jeAsync as true;
                // the parameter defaults to false.
                case ISZR.RppVypisOpravneni2.VysledekKodType.OK:
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.RppVypisOpravneni2.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.RppVypisOpravneni2.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            // The stored status can differ from what was there before only through the three
            // switch cases above.
            logProvozni.Ulozit();

            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                // Description and Zprava are added as one block, so Zprava never appears in the
                // mail without the description.
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                if (odeslatMailChybaFronta)
                {
                    if (odeslatMailBezChyb)
                    {
                        // A non-OK answer for a low event type produces exactly one mail per call.
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }

        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - OK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="odpovedInfoType"></param>
        /// <param name="jeAsync"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, ISZR.IszrProbe.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Records an IszrProbe answer; the row handling, the status mapping and the mail rules
            // are the same as in the other overloads.
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            // The lookup uses the AgendaZadostId string from the answer, so the request must have
            // been logged with that same uid.
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    // PREKROCENSEZNAM is compared through the IszrProbe sub-code enum, which is
                    // its own type.
                    if (detail.VysledekSubKod == ISZR.IszrProbe.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    if (detail.Puvodce != null)
                    {
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                // Setting null, not an empty string, means the column ends up NULL for an answer
                // without details.
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                // An OK probe answer is stored without any mail, even for low event types.
                case ISZR.IszrProbe.VysledekKodType.OK:
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.IszrProbe.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.IszrProbe.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            // The UPDATE uses the parameter order built by cmdLogProvozni, with the id appended
            // last for the WHERE clause.
            logProvozni.Ulozit();

            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                // The local UID printed here is the value read from the row, the same one that was
                // used to find it.
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                if (odeslatMailChybaFronta)
                {
                    if (odeslatMailBezChyb)
                    {
                        // The subject is "IDM, KZR - " followed by the event-type text from
                        // Spol.DejNazev.
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }

        /// <summary>
        /// Records an AsyncVypisFronty answer by the same steps as the documented overloads,
        /// comparing against the ISZR.AsyncVypisFronty enums.
        /// </summary>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, ISZR.AsyncVypisFronty.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            // A DataException from the lookup leaves the method before either mail flag is used.
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // A missing remote id still produces a parseable value, so only malformed text can
            // fail at this step.
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (detail.VysledekSubKod == ISZR.AsyncVypisFronty.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    if (detail.Puvodce != null)
                    {
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    // The description line uses the sub-code name and VysledekPopis as given,
                    // without trimming.
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                // The text stored here may hold several details; it is sent through the parameter
                // of size 8000.
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                // OK with jeAsync stores JeVAsynchronnimZpracovani; OK without it stores OK; both
                // clear the mail flag.
                case ISZR.AsyncVypisFronty.VysledekKodType.OK:
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.AsyncVypisFronty.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.AsyncVypisFronty.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            // The save is not inside a try here, so a DataException from Ulozit reaches the caller
            // unchanged.
            logProvozni.Ulozit();

            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                // The status line shows the value just stored, so the mail reports what the row
                // now holds.
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                if (odeslatMailChybaFronta)
                {
                    if (odeslatMailBezChyb)
                    {
                        // The mail is sent for the caller's AIS code from the login token.
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }

        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - OK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="odpovedInfoType"></param>
        /// <param name="jeAsync"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, ISZR.RppVypisAgendu.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Records a RppVypisAgendu answer, using that type's result and sub-code enums, by the
            // same steps as the other overloads.
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            // The answer time and the remote UID are set before the status, but all of them reach
            // the database in the one Ulozit call below.
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    if (detail.VysledekSubKod == ISZR.RppVypisAgendu.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    // An originator line is written only when Puvodce is present; Item is printed
                    // as it stands.
                    if (detail.Puvodce != null)
                    {
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                // Storing NULL here also erases any description saved by an earlier answer to the
                // same request.
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                // The asynchronous flag affects only the OK case; VAROVANI and CHYBA are stored
                // the same way whatever jeAsync is.
                case ISZR.RppVypisAgendu.VysledekKodType.OK:
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.RppVypisAgendu.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.RppVypisAgendu.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            // The row is updated whether or not a mail follows.
            logProvozni.Ulozit();

            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                // With no detail text, the mail ends after the status line and its blank line.
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                if (odeslatMailChybaFronta)
                {
                    if (odeslatMailBezChyb)
                    {
                        // The event type passed as short lets SmtpMail handle the mail by event
                        // type.
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }

        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - OK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="odpovedInfoType"></param>
        /// <param name="jeAsync"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozni(PrihlasovaciToken prihlasovaciToken, ISZR.RppVypisAgendu6.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Records a RppVypisAgendu6 answer; the steps match those of the RppVypisAgendu
            // overload, with this type's own enums.
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            // A null remote id stores Guid.Empty, and the mail then prints that value on the
            // remote UID line.
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    // The sub-code test runs for every detail, before that detail's lines are
                    // appended.
                    if (detail.VysledekSubKod == ISZR.RppVypisAgendu6.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    if (detail.Puvodce != null)
                    {
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                // The description keeps the line breaks built above, and the mail body repeats
                // them.
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                // When this case runs, no mail is sent, because odeslatMailChybaFronta becomes
                // false.
                case ISZR.RppVypisAgendu6.VysledekKodType.OK:
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.RppVypisAgendu6.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.RppVypisAgendu6.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            // Ulozit rewrites every column from the object, including values this method did not
            // change.
            logProvozni.Ulozit();

            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                // The status is printed through the enum name, for example
                // JeVAsynchronnimZpracovani never appears here, since that value comes only with
                // OK and OK sends no mail.
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                if (odeslatMailChybaFronta)
                {
                    if (odeslatMailBezChyb)
                    {
                        // Both the plain and the error variant receive the same body text.
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }

        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - OK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="odpovedInfoType"></param>
        /// <param name="jeAsync"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyIszr(PrihlasovaciToken prihlasovaciToken, ISZR.IszrVypisOpravneniPolozky.OdpovedInfoType odpovedInfoType, bool jeAsync = false)
        {
            // Same flow for IszrVypisOpravneniPolozky answers, under its own method name instead
            // of another overload; it compares against the ISZR.IszrVypisOpravneniPolozky enums
            // and saves and mails as the overloads above do.
            var odeslatMailChybaFronta = true;
            var odeslatMailBezChyb = true;
            // The row must already exist with this uid_zadost; otherwise DataException is thrown
            // and nothing is updated.
            var logProvozni = new LogProvozni(new Guid(odpovedInfoType.AgendaZadostId));
            logProvozni.DatumOdpovedi = odpovedInfoType.CasOdpovedi;
            logProvozni.UidZadostISZR = new Guid(odpovedInfoType.IszrZadostId ?? Guid.Empty.ToString());

            var popisDetailu = new StringBuilder();
            if (odpovedInfoType.Status.VysledekDetail != null)
            {
                foreach (var detail in odpovedInfoType.Status.VysledekDetail)
                {
                    // The flag handling matches the other overloads, so the same mail variant is
                    // chosen for the same flag values.
                    if (detail.VysledekSubKod == ISZR.IszrVypisOpravneniPolozky.VysledekSubKodType.PREKROCENSEZNAM)
                    {
                        odeslatMailBezChyb = true;
                    }
                    if (detail.Puvodce != null)
                    {
                        popisDetailu.Append($@"Původce zprávy: {detail.Puvodce.Item}" + Environment.NewLine);
                    }
                    if (detail.Prijemce != null)
                    {
                        popisDetailu.Append($@"Přijemce zprávy: {detail.Prijemce.Item}" + Environment.NewLine);
                    }
                    popisDetailu.Append($@"    {detail.VysledekSubKod} - {detail.VysledekPopis}" + Environment.NewLine + Environment.NewLine);
                }
            }
            if (string.IsNullOrWhiteSpace(popisDetailu.ToString()))
            {
                logProvozni.ISZRStatusPopis = null;
            }
            else
            {
                // The text built here goes into ISZRStatusPopis, which is also the field the
                // web-service error method fills with its own text.
                logProvozni.ISZRStatusPopis = popisDetailu.ToString();
            }

            switch (odpovedInfoType.Status.VysledekKod)
            {
                // The OK case here behaves as in the overloads: jeAsync selects the stored value
                // and mailing is turned off.
                case ISZR.IszrVypisOpravneniPolozky.VysledekKodType.OK:
                    if (jeAsync)
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.JeVAsynchronnimZpracovani;
                    }
                    else
                    {
                        logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.OK;
                    }
                    odeslatMailChybaFronta = false;
                    break;

                case ISZR.IszrVypisOpravneniPolozky.VysledekKodType.VAROVANI:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Varovani;
                    break;

                case ISZR.IszrVypisOpravneniPolozky.VysledekKodType.CHYBA:
                    logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.Chyba;
                    break;
            }
            // Saving before mailing keeps the rule that a failed update sends no mail.
            logProvozni.Ulozit();

            if ((int)logProvozni.TypUdalosti < 50)
            {
                var mailText = new StringBuilder();
                mailText.Append("UID žádosti: " + logProvozni.UidZadost + Environment.NewLine);
                mailText.Append("UID žádosti ISZR: " + logProvozni.UidZadostISZR + Environment.NewLine + Environment.NewLine);
                mailText.Append("Stav odpovědi: " + logProvozni.ISZROdpovedStatus + Environment.NewLine + Environment.NewLine);
                if (!string.IsNullOrEmpty(logProvozni.ISZRStatusPopis))
                {
                    mailText.Append("Znění odpovědi ISZR:" + Environment.NewLine);
                    // Zprava follows the detail text after one blank line, as in the other
                    // overloads.
                    mailText.Append(logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava);
                }
                if (odeslatMailChybaFronta)
                {
                    if (odeslatMailBezChyb)
                    {
                        SmtpMail.OdesliMaily(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
                    }
                    else
                    {
                        // The error variant adds " - CHYBA" to the subject; the body is identical.
                        SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, mailText.ToString(), "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti) + " - CHYBA", (short)logProvozni.TypUdalosti);
                    }
                }
            }
        }

        /// <summary>
        /// Doplneni informace do existujiciho logu - po radne odpovedi - NEOK
        /// </summary>
        /// <param name="prihlasovaciToken"></param>
        /// <param name="agendaZadostId"></param>
        /// <param name="ISZROdpovedStatus"></param>
        public static void DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(PrihlasovaciToken prihlasovaciToken, Guid agendaZadostId, string ISZROdpovedStatus)
        {
            // Marks a logged request as failed at the web-service level: it reloads the row by
            // agendaZadostId, stores the given text as the description and ChybaISZR as the
            // status, saves, then always mails through OdesliMailyChybaWS, with no event-type
            // check.
            var logProvozni = new LogProvozni(agendaZadostId);
            // The parameter named ISZROdpovedStatus is a string and goes into the description, not
            // into the status enum, which is set on the next line.
            logProvozni.ISZRStatusPopis = ISZROdpovedStatus;
            logProvozni.ISZROdpovedStatus = enISZROdpovedStatus.ChybaISZR;
            // The answer time and the remote UID are not touched, so they keep whatever the row
            // held before.
            logProvozni.Ulozit();
            // The body is the given text, a blank line, then the logged Zprava; the subject has no
            // " - CHYBA" suffix, unlike the error mails in the overloads.
            SmtpMail.OdesliMailyChybaWS(prihlasovaciToken.KodAis, logProvozni.ISZRStatusPopis + Environment.NewLine + Environment.NewLine + logProvozni.Zprava, "IDM, KZR - " + Spol.DejNazev(logProvozni.TypUdalosti), (short)logProvozni.TypUdalosti);
        }

        /// <summary>
        /// Ulozi logProvozni do databaze, resp. updatne.
        /// </summary>
        public void Ulozit()
        {
            // Inserts when IdLogProvozni still holds Defaults.DefaultInt, otherwise updates that
            // row. Both branches build their parameters with cmdLogProvozni, so the column lists
            // in the two statements must follow the parameter order it uses.
            try
            {
                // A connector for the internal database is fetched here instead of the
                // _dataConnector field, which is initialized for the same enUloziste.InterniDB
                // storage.
                DataConnector dataConnector = DataConnector.GetInstance(enUloziste.InterniDB);
                // A newly constructed object and one made from a null DataRow both take the INSERT
                // branch.
                if (this.IdLogProvozni == Defaults.DefaultInt)
                {
                    using (OleDbCommand cmd = cmdLogProvozni(dataConnector))
                    {
                        // The thirteen placeholders follow the order in which cmdLogProvozni adds
                        // its parameters, because OleDb binds ? by position.
                        cmd.CommandText = @"Insert Into idm_log_provozni (id_zamestnanec, id_ais, kod_agenda, kod_cinnosti, datum_zadosti, datum_odpovedi, uid_zadost_iszr, uid_zadost, sluzba, zprava, typ_udalosti, iszr_odpoved_status, iszr_status_popis) Values (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)";
                        // The id returned by GetIdentity is stored, so a second Ulozit on the same
                        // object updates this row instead of inserting another.
                        IdLogProvozni = dataConnector.GetIdentity(cmd);
                    }
                }
                else
                {
                    using (OleDbCommand cmd = cmdLogProvozni(dataConnector))
                    {
                        // The SET list repeats the INSERT column order, and the id parameter added
                        // next fills the final ? in the WHERE clause.
                        cmd.CommandText = @"Update idm_log_provozni Set id_zamestnanec = ?, id_ais = ?, kod_agenda = ?, kod_cinnosti = ?, datum_zadosti = ?, datum_odpovedi = ?, uid_zadost_iszr = ?, uid_zadost = ?, sluzba = ?, zprava = ?, typ_udalosti = ?, iszr_odpoved_status = ?, iszr_status_popis = ? Where id_log_provozni = ?";
                        // This parameter is added after the thirteen from cmdLogProvozni, which is
                        // why it binds to the last placeholder.
                        cmd.Parameters.Add("@idLogProvozni", OleDbType.Integer).Value = IdLogProvozni;
                        dataConnector.ExecuteNonQuery(cmd);
                    }
                }
            }
            catch (Exception ex)
            {
                // Any failure, from building the command to executing it, reaches the caller as
                // DataException with the original exception inside.
                throw new DataException("Chyba při ukládání dat do tabulky idm_log_provozni.", ex);
            }
        }

        /// <summary>
        /// Metoda pro vygenerovani commandu pro insert / update dat provozniho logu
        /// </summary>
        /// <returns></returns>
        private OleDbCommand cmdLogProvozni(DataConnector dataConnector)
        {
            // Builds a command whose parameters follow the column order of both statements in
            // Ulozit; adding, removing or reordering one here shifts every later value into the
            // wrong column.
            OleDbCommand cmd = dataConnector.GetNewCommand();

            // Null and values below 1 both become DBNull, so a caller can pass 0 to mean no
            // employee.
            if (IdZamestnanec == null || IdZamestnanec < 1)
            {
                cmd.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = DBNull.Value;
            }
            else
            {
                cmd.Parameters.Add("@idZamestnanec", OleDbType.Integer).Value = IdZamestnanec;
            }
            // IdAis is always sent as it is, with no NULL mapping like the employee id.
            cmd.Parameters.Add("@idAis", OleDbType.Integer).Value = IdAis;
            // Size sets the most data sent for each text parameter: 15 for the two codes, 5 for
            // the service, 255 for the message and 8000 for the description.
            cmd.Parameters.Add("@kodAgenda", OleDbType.VarChar, 15).Value = KodAgenda;
            cmd.Parameters.Add("@kodAgendovaRole", OleDbType.VarChar, 15).Value = KodCinnosti;
            cmd.Parameters.Add("@datumZadosti", OleDbType.Date).Value = DatumZadosti;
            // The nullable date and the two nullable Guids are assigned directly, without the
            // DBNull mapping used for the employee id.
            cmd.Parameters.Add("@datumOdpovedi", OleDbType.Date).Value = DatumOdpovedi;
            cmd.Parameters.Add("@uidZadostISZR", OleDbType.Guid).Value = UidZadostISZR;
            cmd.Parameters.Add("@uidZadost", OleDbType.Guid).Value = UidZadost;
            cmd.Parameters.Add("@sluzba", OleDbType.VarChar, 5).Value = Sluzba;
            cmd.Parameters.Add("@zprava", OleDbType.VarChar, 255).Value = Zprava;
            // The enum values are assigned as they are, with SmallInt for the event type and
            // Integer for the status, matching the Convert.ToInt16 and Convert.ToInt32 calls used
            // when reading.
            cmd.Parameters.Add("@typUdalosti", OleDbType.SmallInt).Value = TypUdalosti;
            cmd.Parameters.Add("@iszrOdpovedStatus", OleDbType.Integer).Value = ISZROdpovedStatus;
            cmd.Parameters.Add("@iszrStatusPopis", OleDbType.VarChar, 8000).Value = this.ISZRStatusPopis;

            // The command is returned without CommandText; Ulozit sets the INSERT or UPDATE text
            // and disposes the command in a using block.
            return cmd;
        }
    }
}

using Syvafen.Core.Data;
using Syvafen.IDM.Data;
using System;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using Syvafen.Core.Exceptions;
using System.Collections.Generic;

namespace Syvafen.IDM.Business
{
    public class AplikaceFenix1
    {
        #region enumeration enChyba 

        /// <summary>
        /// Codes written to the ref kodChyby parameters; BezChyby (0) means no error was recorded.
        /// Callers compare against it rather than trusting the bool result alone, because several
        /// checks return false both for "no" and for a failed query. The numbers are not contiguous
        /// (3 to 9 and 18 are not used), so code should compare named members, not ranges.
        /// </summary>
        public enum enChyba : short
        {
            BezChyby = 0,
            NepredanaHodnotaLogin = 1,
            NepredanaHodnotaHeslo = 2,
            UzivatelExistuje = 10,
            UzivatelNeexistuje = 11,
            ChybaVykonaniSqlPrikazu = 12,
            NelzeZiskatMaxId = 13,
            ZapnutaAutentizacePrazdneHeslo = 14,
            HesloKratsiNez4Znaky = 15,
            HesloNelzeUlozit = 16,
            IdUzivateleJeNula = 17,
            IdAplikaceJeNula = 19,
            IdSkupinyJeNula = 20,
            AplikaceNenalezenaPodleId = 21,
            UzivatelNenalezenPodleId = 22,
            SkupinaAplikaceNenalezenaPodleId = 23,
            /// <summary>
            /// Set by JeZapnutaADAutentizace when no sau_uziv_nast row has the domain key; the next
            /// code is set when more than one row has it.
            /// </summary>
            NenalezenaPolozkaProDomenu = 24,
            PolozkaProDomenuNeniUnikatni = 25,
            UzivatelMaAplikaci = 26,
            UzivatelNemaAplikaci = 27,
            UzivatelJeVeSkupine = 28,
            UzivatelNeniZarazenVeSkupine = 29,
            /// <summary>
            /// Set by PrirazeniVsemIcoMajitele when majitel has no rows, which also stops an
            /// application assignment.
            /// </summary>
            TabulkaMajiteluJePrazdna = 30,
            ChybaMetodyPrirazeniVsemIcoMajitele = 31
        }

        #endregion

        /// <summary>
        /// Obtained once in the constructor through DataConnector.GetInstance. Every query, update
        /// and transaction call in this class uses it, except the MAX query in ZiskatMaximalniId.
        /// </summary>
        private Syvafen.Core.Data.DataConnector _dataConn;
        /// <summary>
        /// Set once from the configured database type; SeznamAplikaci makes its own check from the
        /// provider string of the command's connection instead.
        /// </summary>
        private bool _jeOracle;
        /// <summary>
        /// Key searched in nazev_polozky of sau_uziv_nast; the row with this key stores the AD
        /// domain, and a non-empty stored value is what JeZapnutaADAutentizace reads as AD
        /// authentication being on.
        /// </summary>
        private string _polozkaDomeny = "DomainName";
        /// <summary>
        /// Starts at Syvafen.Core.Defaults.DefaultInt; only its property reads or writes it.
        /// </summary>
        private int _aplikaceKod = Syvafen.Core.Defaults.DefaultInt;
        private string _aplikaceNazev = string.Empty;
        private string _aplikaceZkratka = string.Empty;

        /// <summary>
        /// AplikaceKod, AplikaceNazev and AplikaceZkratka are plain stored values with no checks;
        /// none of the database methods in this class read them.
        /// </summary>
        public int AplikaceKod
        {
            get { return _aplikaceKod; }
            set { this._aplikaceKod = value; }
        }

        public string AplikaceNazev
        {
            get { return _aplikaceNazev; }
            set { this._aplikaceNazev = value; }
        }

        public string AplikaceZkratka
        {
            get { return _aplikaceZkratka; }
            set { this._aplikaceZkratka = value; }
        }
    
        /// <summary>
        /// The connector and the SQLConfig are both built for zdrojDatFenix1, so _jeOracle
        /// describes the same source the queries run against.
        /// </summary>
        public AplikaceFenix1() 
		{
            this._dataConn = DataConnector.GetInstance(SQLConfig.enUloziste.zdrojDatFenix1);
            SQLConfig configSql = new SQLConfig(SQLConfig.enUloziste.zdrojDatFenix1);
            _jeOracle = (configSql.TypDatabaze == enDatabaze.ORACLE);
        }
  

        /// <summary>
        /// Returns every row of aplikace ordered by id_apl, with names trimmed. An empty table
        /// gives an empty list and a missing connector gives null, so callers must handle both.
        /// </summary>
        public List<Fenix1Aplikace> SeznamAplikaci()
        {
            List<Fenix1Aplikace> list = new List<Fenix1Aplikace>();

            if (this._dataConn == null) 
                return null;

            // The Oracle client environment variables are written to the trace log at DEBUG level
            // before the query, so they are on record even when the query later throws.
            string res = string.Empty;
            string TNS_ADMIN = Environment.GetEnvironmentVariable("TNS_ADMIN");
            string ORACLE_HOME = Environment.GetEnvironmentVariable("ORACLE_HOME");
            res += "TNS_ADMIN: " + TNS_ADMIN + System.Environment.NewLine;
            res += "ORACLE_HOME: " + ORACLE_HOME;
            new Syvafen.Core.TraceLog().TraceAction("SeznamAplikaci", res, Syvafen.Core.enTraceLineType.DEBUG);

            System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
            res = "";
            // Set inside the try from the connection's provider. If an exception is thrown before
            // that assignment it stays false, and the Oracle details in the catch are skipped.
            bool jeOracle = false;

            try
            {
                objCMD.CommandType = CommandType.Text;
                objCMD.CommandText = string.Format("SELECT id_apl, nazev_apl FROM aplikace ORDER BY id_apl");
                // Case-insensitive substring match on the provider name; for example, a provider
                // named OraOLEDB.Oracle lowercases to a string containing "oracle" and matches.
                jeOracle = objCMD.Connection.Provider.ToString().ToLower().IndexOf("oracle") >= 0;

                DataTable dt = this._dataConn.GetData(objCMD);
                if (dt.Rows.Count > 0)
                {
                    for (int i = 0; i < dt.Rows.Count; i++)
                    {
                        Fenix1Aplikace fa = new Fenix1Aplikace();
                        fa.IdAplikace = Convert.ToInt32(dt.Rows[i]["id_apl"]);
                        fa.Nazev = Convert.ToString(dt.Rows[i]["nazev_apl"]).Trim();
                        list.Add(fa);
                    }
                }
            }
            catch (Exception ex)
            {
                // For Oracle the exception message also carries the database, the data source and
                // the connection string with its password parts removed. It points to the trace
                // entry written above for TNS_ADMIN and ORACLE_HOME.
                if (jeOracle)
                {
                    res += Environment.NewLine + "Connection.Database= " + objCMD.Connection.Database.ToString() + Environment.NewLine + "Connection.DataSource= " + objCMD.Connection.DataSource.ToString();
                    res += Environment.NewLine + "Conn. string (bez hesla):" + Environment.NewLine + ConnectionStrigBezHesla(objCMD.Connection.ConnectionString) + Environment.NewLine;
                    res += Environment.NewLine + "Hodnoty TNS_ADMIN a ORACLE_HOME jsou v trasovacím logu";
                }

                res += Environment.NewLine + Environment.NewLine + ex.Message;
                // The original exception becomes the inner exception, and its message is appended
                // to the text, so both reach the caller.
                throw new Syvafen.Core.Exceptions.DataException("Chyba při výběru aplikací z databáze Fenix I: " + res, ex);
            }
            return list;
        }

        /// <summary>
        /// Splits on ';', drops each segment whose lowercase form contains "password" or "pwd", and
        /// joins the rest with ';'. For example, "Provider=P;User Id=u;Password=x" becomes
        /// "Provider=P;User Id=u". The foreach runs over the array as first split, because C#
        /// evaluates the collection once, while cnArr is replaced by a filtered copy on each match.
        /// </summary>
        private string ConnectionStrigBezHesla(string cn)
        {
            string[] cnArr = cn.Split(';');
            foreach (string s in cnArr)
            {
                if (s.ToLower().Contains("password") || s.ToLower().Contains("pwd"))
                {
                    // The index is looked up in the current, already filtered array, so segments
                    // removed earlier do not shift a different segment out.
                    int ind = Array.IndexOf(cnArr, s);
                    cnArr = cnArr.Where((val, idx) => idx != ind).ToArray();
                }
            }
            return String.Join(";", cnArr);
        }

        /// <summary>
        /// Lists the application and group pairs a user reaches through group membership, by
        /// joining aplskup to uzivsk on id_skup. Id 0 returns null rather than an empty list; a
        /// user in no group gives an empty list.
        /// </summary>
        public List<Fenix1Aplskup> UzivatelAplikaceRole(int idUzivatel)
        {
            if (idUzivatel == 0)
                return null;

            List<Fenix1Aplskup> list = new List<Fenix1Aplskup>();

            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                // The user id is an int, so it enters the text as an integer literal. Rows are
                // ordered by application and then by group name, though only the two ids are read
                // back.
                objCMD.CommandText = string.Format("SELECT aplskup.id_apl, aplskup.id_skup FROM aplskup, uzivsk WHERE " 
                    + " aplskup.id_skup = uzivsk.id_skup AND uzivsk.id_uziv = " + idUzivatel.ToString() + " ORDER BY id_apl, nazev_skup");

                DataTable dt = this._dataConn.GetData(objCMD);
                if (dt.Rows.Count > 0)
                {
                    for (int i = 0; i < dt.Rows.Count; i++)
                    {
                        Fenix1Aplskup fa = new Fenix1Aplskup();
                        fa.IdAplikace = Convert.ToInt32(dt.Rows[i]["id_apl"]);
                        fa.IdSkupiny = Convert.ToInt32(dt.Rows[i]["id_skup"]);
                        list.Add(fa);
                    }
                }
            }
            catch (Exception ex)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při získání aplikací a rolí pro uživatele s id=" + idUzivatel.ToString(), ex);
            }

            return list;
        }

        /// <summary>
        /// Returns the id and trimmed login of every user, ordered by id. Query failures are
        /// wrapped in DataException rather than giving null.
        /// </summary>
        public List<Fenix1Uzivatel> SeznamUzivatelu()
        {
            List<Fenix1Uzivatel> list = new List<Fenix1Uzivatel>();

            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD.CommandText = string.Format("SELECT id_uziv, login_uziv FROM uzivatel ORDER BY id_uziv");

                DataTable dt = this._dataConn.GetData(objCMD);
                if (dt.Rows.Count > 0)
                {
                    for (int i = 0; i < dt.Rows.Count; i++)
                    {
                        Fenix1Uzivatel fa = new Fenix1Uzivatel();
                        fa.Id = Convert.ToInt32(dt.Rows[i]["id_uziv"]);
                        fa.Login = Convert.ToString(dt.Rows[i]["login_uziv"]).Trim();
                        list.Add(fa);
                    }
                }
            }
            catch (Exception ex)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při získávání seznamu uživatelů", ex);
            }
            return list;
        }

        /// <summary>
        /// Returns the groups defined for one application, with ids and trimmed names. Id 0 returns
        /// null, and an application without groups gives an empty list.
        /// </summary>
        public List<Fenix1Aplskup> SeznamSkupinFunkciAplikace(int idAplikace)
        {
            if (idAplikace == 0)
                return null;

            List<Fenix1Aplskup> list = new List<Fenix1Aplskup>();


            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD.CommandText = string.Format("SELECT id_skup, nazev_skup, id_apl FROM aplskup WHERE id_apl=" + idAplikace.ToString() + " ORDER BY id_skup ");

                DataTable dt = this._dataConn.GetData(objCMD);
                if (dt.Rows.Count > 0)
                {
                    for (int i = 0; i < dt.Rows.Count; i++)
                    {
                        Fenix1Aplskup fa = new Fenix1Aplskup();
                        fa.IdSkupiny = Convert.ToInt32(dt.Rows[i]["id_skup"]);
                        fa.NazevSkupiny = Convert.ToString(dt.Rows[i]["nazev_skup"]).Trim();
                        fa.IdAplikace = Convert.ToInt32(dt.Rows[i]["id_apl"]);
                        list.Add(fa);
                    }
                }
            }
            catch (Exception ex)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při výběru skupin funkcí pro aplikaci s id=" + idAplikace.ToString(), ex);
            }
            return list;
        }

        /// <summary>
        /// Stores the domain under the _polozkaDomeny key. If a row with that key exists its value
        /// is updated; otherwise a new row is inserted with a fresh id and with id_login and id_apl
        /// set to 0. A non-empty domain is what makes UzivatelZalozit require a password. The
        /// update trims the domain, but the insert stores it as given. Returns false only when the
        /// new id comes back as 0, and throws DataException on database errors.
        /// </summary>
        public bool ZapnoutADAutentizaci(string domena)
        {
            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD.CommandText = string.Format("SELECT COUNt(*) FROM sau_uziv_nast WHERE nazev_polozky='" + this._polozkaDomeny + "'");
                // GetScalar returns a nullable int; a null count fails the > 0 test below and so
                // leads to the insert branch.
                int? existuje = _dataConn.GetScalar(objCMD);

                objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                if (existuje > 0)
                {
                    // OLE DB text commands bind parameters by position, not by name. The order of
                    // Parameters.Add must therefore match the order of the ? marks, and the @
                    // names are only labels.
                    objCMD.Parameters.Add("@hodnota_polozky", OleDbType.VarChar).Value = domena.Trim();
                    objCMD.CommandText = "UPDATE sau_uziv_nast SET hodnota_polozky = ? WHERE nazev_polozky='" + this._polozkaDomeny + "'";
                }
                else
                {

                    // The next id is MAX(id_nastaveni) + 1, read in a separate statement before
                    // the insert.
                    int idNastaveni = ZiskatMaximalniId(Fenix1Tabulky.SauUzivNast);
                    if (idNastaveni == 0)
                        return false;

                    objCMD.Parameters.Add("@idNastaveni", OleDbType.Integer).Value = idNastaveni;
                    objCMD.Parameters.Add("@idLogin", OleDbType.Integer).Value = 0;
                    objCMD.Parameters.Add("@idApl", OleDbType.Integer).Value = 0;
                    objCMD.Parameters.Add("@nazev_polozky", OleDbType.VarChar).Value = this._polozkaDomeny;
                    objCMD.Parameters.Add("@hodnota_polozky", OleDbType.VarChar).Value = domena;
                    objCMD.CommandText = "INSERT INTO sau_uziv_nast (id_nastaveni, id_login, id_apl, nazev_polozky, hodnota_polozky) Values (?, ?, ?, ?, ?)";
                }

                // Both branches end in this one call; if several rows share the key, the UPDATE
                // changes all of them.
                this._dataConn.ExecuteNonQuery(objCMD);
            }
            catch (Exception ex)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při nastavení AD autentizace/zápisu domény: " + domena, ex);
            }

            return true;
        }

        /// <summary>
        /// Deletes a user after checking that a row with the id exists. Id 0 gives
        /// IdUzivateleJeNula and a zero count gives UzivatelNeexistuje, both with false. On success
        /// kodChyby is left as the caller passed it, so callers should set it to BezChyby first.
        /// SQL errors set ChybaVykonaniSqlPrikazu and are then thrown as DataException.
        /// </summary>
        public bool UzivatelSmazat(int idUzivatel, ref enChyba kodChyby)
        {
            if (idUzivatel == 0 || idUzivatel == 0)
            {
                kodChyby = enChyba.IdUzivateleJeNula;
                return false;
            }
            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD.CommandText = string.Format("SELECT count(*) FROM uzivatel WHERE LOWER(id_uziv)=" + idUzivatel.ToString());
                int? existuje = _dataConn.GetScalar(objCMD);
                // Only a count of exactly 0 stops the delete; a null count compares unequal to 0
                // and lets it go ahead.
                if (existuje == 0)
                {
                    kodChyby = enChyba.UzivatelNeexistuje;
                    return false;
                }

                objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                // Only the uzivatel row is deleted here; this method touches no group memberships,
                // application assignments or stored passwords.
                objCMD.CommandText = "DELETE FROM uzivatel WHERE id_uziv = '" + idUzivatel.ToString() + "'";

                this._dataConn.ExecuteNonQuery(objCMD);
            }
            catch (Exception ex)
            {
                kodChyby = enChyba.ChybaVykonaniSqlPrikazu;
                throw new Syvafen.Core.Exceptions.DataException("Chyba při smazání uživatele s ID =" + idUzivatel.ToString(), ex);
            }
            return true;
        }

        /// <summary>
        /// Creates a user and returns the new id, or 0 with kodChyby saying why. The checks run in
        /// this order: empty login, AD on with an empty password, password shorter than 4, login
        /// already taken, password save, new id. The first check that fails ends the method. login,
        /// heslo and popis are trimmed at once, so none of them may be null.
        /// </summary>
        public int UzivatelZalozit(string login, string heslo, string popis, ref enChyba kodChyby)
        {
            int idUzivatele = 0;
            int idNoveCislo = 0;
            string popUziv;
            string hesloUziv = heslo.Trim();
            popis = popis.Trim();
            login = login.Trim();
            popUziv = popis;
            // A description longer than 70 characters after trimming is cut to its first 70; for
            // example, an 85-character popis is stored as characters 1 to 70.
            if (!string.IsNullOrEmpty(popis) && (popis.Length > 70))
                popUziv = (string.IsNullOrEmpty(popis) ? "" : popis.Substring(0, 70));
            // Reset here so that the check after JeZapnutaADAutentizace sees only codes set by
            // that call.
            kodChyby = enChyba.BezChyby;
            if (string.IsNullOrEmpty(login))
            {
                kodChyby = enChyba.NepredanaHodnotaLogin;
                return 0;
            }

            // JeZapnutaADAutentizace also sets a code when the domain row is missing or
            // duplicated. The return on the line after this if therefore stops user creation in
            // those cases too, not only when the password is empty.
            if (JeZapnutaADAutentizace(ref kodChyby))
            {
                if (string.IsNullOrEmpty(hesloUziv))
                {
                    kodChyby = enChyba.ZapnutaAutentizacePrazdneHeslo;
                    return 0;
                }
            }
            if (kodChyby != AplikaceFenix1.enChyba.BezChyby) return 0;

            // With AD off an empty password is accepted and nothing is saved. A non-empty password
            // needs at least 4 characters after trimming; "  abc " trims to "abc" and is rejected.
            if (!string.IsNullOrEmpty(hesloUziv))
            {
                if (hesloUziv.Length < 4)
                {
                    kodChyby = AplikaceFenix1.enChyba.HesloKratsiNez4Znaky;
                    return 0;
                }
            }

            try
            {
                OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                // The lowercased login is compared with LOWER(login_uziv), so "ABC" and "abc"
                // count as the same login.
                objCMD.Parameters.Add("@loginUzivatele", OleDbType.VarChar).Value = login.ToLower();
                objCMD.CommandText = "SELECT count(*) FROM uzivatel WHERE LOWER(login_uziv)=?";
                int? existuje = _dataConn.GetScalar(objCMD);
                if (existuje > 0)
                {
                    kodChyby = enChyba.UzivatelExistuje;
                    return 0;
                }
                // The password is saved after the duplicate-login check and before the insert, so
                // it stays stored even when the insert fails later.
                if (!string.IsNullOrEmpty(hesloUziv) && !UlozitHesloUzivatele(login, hesloUziv))
                {
                    kodChyby = enChyba.HesloNelzeUlozit;
                    return 0;
                }

                objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;

                // The new id is the current MAX(id_uziv) + 1, so 41 gives 42. It is read
                // separately from the insert.
                idNoveCislo = ZiskatMaximalniId(Fenix1Tabulky.Uzivatel);
                if (idNoveCislo == 0)
                {
                    kodChyby = enChyba.NelzeZiskatMaxId;
                    return 0;
                }

                // The values follow the column list: new id, trimmed login, type 0, and the
                // description cut to 70 characters.
                objCMD.Parameters.Add("@idUzivatele", OleDbType.Integer).Value = idNoveCislo;
                objCMD.Parameters.Add("@loginUzivatele", OleDbType.VarChar).Value = login.Trim();
                objCMD.Parameters.Add("@typUzivatele", OleDbType.Integer).Value = 0;
                objCMD.Parameters.Add("@popisUzivatele", OleDbType.VarChar).Value = popUziv;
                objCMD.CommandText = "INSERT INTO uzivatel (id_uziv, login_uziv, typ_uziv, popis_uziv) Values (?, ?, ?, ?)";

                this._dataConn.ExecuteNonQuery(objCMD);
                // Set only after the insert returns; any exception leaves through the catch, which
                // throws instead of returning.
                idUzivatele = idNoveCislo;
            }
            catch (Exception ex)
            {
                kodChyby = enChyba.ChybaVykonaniSqlPrikazu;
                throw new Syvafen.Core.Exceptions.DataException("Chyba založení uživatele s login =" + login, ex);
            }
            return idUzivatele;
        }

        /// <summary>
        /// Assigns an application to a user. Both ids must be non-zero and must exist, and the user
        /// must not have the application yet. The apluziv insert and the owner writes of
        /// PrirazeniVsemIcoMajitele run after BeginTrans, and the method commits only when both
        /// succeed. Its own failures come back as false with kodChyby and a trace entry.
        /// DataException from the existence checks passes through to the caller.
        /// </summary>
        public bool UzivatelPriraditAplikaci(int idUzivatel, int idAplikace, ref enChyba kodChyby)
        {
            if (idAplikace == 0)
            {
                kodChyby = enChyba.IdAplikaceJeNula;
                return false;
            }
            if (idUzivatel == 0)
            {
                kodChyby = enChyba.IdUzivateleJeNula;
                return false;
            }

            enChyba chyba = enChyba.BezChyby;
            // The || short-circuits, so a missing application is reported without running the user
            // check; chyba carries the code written by the first check that fails.
            if (!this.ExistujeAplikacePodleId(idAplikace, ref chyba) || !this.ExistujeUzivatelPodleId(idUzivatel, ref chyba))
            {
                kodChyby = chyba;
                return false;
            }
            chyba = enChyba.BezChyby;
            // A false result here means either "not assigned" or a failed query; chyba tells them
            // apart, so it is tested before the result.
            bool maPrirazenouAplikaci = this.UzivatelMaPrirazenouAplikaci(idUzivatel, idAplikace, ref chyba);
            if (chyba != enChyba.BezChyby)
            {
                kodChyby = chyba;
                return false;
            }
            if (maPrirazenouAplikaci)
            {
                kodChyby = enChyba.UzivatelMaAplikaci;
                return false;
            }

            bool transakceZahajena = false;
            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD = this._dataConn.GetNewCommand();
                objCMD.Parameters.Add("@idAplikace", OleDbType.Integer).Value = idAplikace;
                objCMD.Parameters.Add("@idUzivatele", OleDbType.Integer).Value = idUzivatel;
                objCMD.Parameters.Add("@typUzivApl", OleDbType.Integer).Value = 0;
                objCMD.Parameters.Add("@globPravaApl", OleDbType.Integer).Value = 0;
                objCMD.Parameters.Add("@popisUzivApl", OleDbType.VarChar).Value = "";

                objCMD.CommandText = "INSERT INTO " + Fenix1Tabulky.AplUziv.Value.ToString() + " (id_apl, id_uziv, typ_uziv_apl, glob_prava_apl, popis_uziv_apl) Values (?, ?, ?, ?, ?)";
                // The transaction starts just before the first write, and transakceZahajena tells
                // the catch whether there is one to roll back.
                this._dataConn.BeginTrans();
                transakceZahajena = true;
                this._dataConn.ExecuteNonQuery(objCMD);
            }
            catch (Exception ex)
            {
                kodChyby = enChyba.ChybaVykonaniSqlPrikazu;
                string messTxt = "Chyba při přiřazení aplikace k uživateli s idUzivatel=" + idUzivatel.ToString() + ", idAplikace=" + idAplikace.ToString();
                new Syvafen.Core.TraceLog().TraceException(ex, Environment.NewLine + "metoda ws: AplikaceFenix1.PriraditAplikaciUzivateli: " + messTxt + Environment.NewLine, Syvafen.Core.enTraceLineType.ERROR);
                // When the insert fails, the transaction opened just above is rolled back.
                if (transakceZahajena)
                    this._dataConn.RollbackTrans();
                return false;
            }

            chyba = enChyba.BezChyby;
            // Runs while the transaction is open. An empty majitel table also counts as a failure,
            // so the apluziv insert is rolled back, and no application can be assigned while
            // majitel has no rows.
            this.PrirazeniVsemIcoMajitele(idAplikace, idUzivatel, ref chyba);
            if (chyba != enChyba.BezChyby)
            {
                this._dataConn.RollbackTrans();
                kodChyby = chyba;
                return false;
            }
            this._dataConn.CommitTrans();

            return true;
        }

        /// <summary>
        /// Removes the user's apluziv row after the same id, existence and assignment checks as
        /// UzivatelPriraditAplikaci, without a transaction. Rows in apl_maj, uzivmaj and
        /// apl_maj_uziv are left as they are. A SQL failure is logged and returned as false with
        /// ChybaVykonaniSqlPrikazu.
        /// </summary>
        public bool UzivatelOdebratAplikaci(int idUzivatel, int idAplikace, ref enChyba kodChyby)
        {
            if (idAplikace == 0)
            {
                kodChyby = enChyba.IdAplikaceJeNula;
                return false;
            }
            if (idUzivatel == 0)
            {
                kodChyby = enChyba.IdUzivateleJeNula;
                return false;
            }

            enChyba chyba = enChyba.BezChyby;
            if (!this.ExistujeAplikacePodleId(idAplikace, ref chyba) || !this.ExistujeUzivatelPodleId(idUzivatel, ref chyba))
            {
                kodChyby = chyba;
                return false;
            }
            chyba = enChyba.BezChyby;
            bool maPrirazenouAplikaci = this.UzivatelMaPrirazenouAplikaci(idUzivatel, idAplikace, ref chyba);
            if (chyba != enChyba.BezChyby)
            {
                kodChyby = chyba;
                return false;
            }
            // Removing an application the user does not have is reported as UzivatelNemaAplikaci
            // rather than counted as done.
            if (!maPrirazenouAplikaci)
            {
                kodChyby = enChyba.UzivatelNemaAplikaci;
                return false;
            }

            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandText = "DELETE FROM " + Fenix1Tabulky.AplUziv.Value.ToString() + " WHERE id_uziv =" + idUzivatel.ToString() + " AND id_apl =" + idAplikace.ToString();
                this._dataConn.ExecuteNonQuery(objCMD);
            }
            catch (Exception ex)
            {
                kodChyby = enChyba.ChybaVykonaniSqlPrikazu;
                string messTxt = "Chyba při odebírání aplikace uživateli s idUzivatel=" + idUzivatel.ToString() + ", idAplikace=" + idAplikace.ToString();
                new Syvafen.Core.TraceLog().TraceException(ex, Environment.NewLine + "metoda ws: AplikaceFenix1.OdebratAplikaciUzivateli: " + messTxt + Environment.NewLine, Syvafen.Core.enTraceLineType.ERROR);
                return false;
            }

            return true;
        }

        /// <summary>
        /// Puts a user into an application group and makes sure the user also has the application;
        /// ExistujeSkupinaAplikacePodleId checks that the group belongs to it. If the user is
        /// already in the group, kodChyby becomes UzivatelJeVeSkupine, and the method still returns
        /// true once the application is assigned. A true result can therefore come with a non-zero
        /// code.
        /// </summary>
        public bool UzivatelPriraditAplikacniRoli(int idUzivatel, int idAplikace, int idSkupina, ref enChyba kodChyby)
        {
            if (idAplikace == 0)
            {
                kodChyby = enChyba.IdAplikaceJeNula;
                return false;
            }
            if (idUzivatel == 0)
            {
                kodChyby = enChyba.IdUzivateleJeNula;
                return false;
            }
            if (idSkupina == 0)
            {
                kodChyby = enChyba.IdSkupinyJeNula;
                return false;
            }

            enChyba chyba = enChyba.BezChyby;
            if (!this.ExistujeAplikacePodleId(idAplikace, ref chyba) || !this.ExistujeUzivatelPodleId(idUzivatel, ref chyba) || !this.ExistujeSkupinaAplikacePodleId(idAplikace, idSkupina, ref chyba))
            {
                kodChyby = chyba;
                return false;
            }

            chyba = enChyba.BezChyby;
            bool jeClenem = this.UzivatelJeVeSkupine(idUzivatel, idSkupina, ref chyba);
            if (chyba != enChyba.BezChyby)
            {
                kodChyby = chyba;
                return false;
            }
            bool success = false;
            // The user is already a member, so no group insert is made; only a missing application
            // assignment is completed.
            if (jeClenem)
            {
                kodChyby = enChyba.UzivatelJeVeSkupine;
                success = this.UzivatelMaPrirazenouAplikaci(idUzivatel, idAplikace, ref chyba);
                if (chyba != enChyba.BezChyby)
                {
                    kodChyby = chyba;
                    return false;
                }
                if (success) return true;
                // kodChyby goes straight into UzivatelPriraditAplikaci. A failed assignment
                // replaces UzivatelJeVeSkupine with its own code; a successful one leaves
                // UzivatelJeVeSkupine in place.
                success = this.UzivatelPriraditAplikaci(idUzivatel, idAplikace, ref kodChyby);
                if (chyba != enChyba.BezChyby)
                {
                    kodChyby = chyba;
                    return false;
                }
                if (success) return true;
                else
                    return false;
            }
            chyba = enChyba.BezChyby;

            // The group insert runs inside a transaction so that it can be undone if a later step
            // fails.
            this._dataConn.BeginTrans();
            this.UzivatelZaraditDoSkupiny(idUzivatel, idAplikace, idSkupina, ref chyba);
            if (chyba != enChyba.BezChyby)
            {
                kodChyby = chyba;
                this._dataConn.RollbackTrans();
                return false;
            }

            // If the user already has the application, only the group insert is left to commit.
            success = this.UzivatelMaPrirazenouAplikaci(idUzivatel, idAplikace, ref chyba);
            if (chyba != enChyba.BezChyby)
            {
                kodChyby = chyba;
                this._dataConn.RollbackTrans();
                return false;
            }
            if (success)
            {
                this._dataConn.CommitTrans();
                return true;
            }

            // Any failure of the grant sets chyba, so the check below rolls back the group insert.
            success = this.UzivatelPriraditAplikaci(idUzivatel, idAplikace, ref chyba);
            if (chyba != enChyba.BezChyby)
            {
                kodChyby = chyba;
                this._dataConn.RollbackTrans();
                return false;
            }
            // On this path the commit is the one made inside UzivatelPriraditAplikaci after its
            // own BeginTrans.
            if (success) return true;
            else return false;
        }

        /// <summary>
        /// Takes a user out of an application group, and also removes the application when no other
        /// group of it still holds the user. Example: a user in groups 5 and 7 of application 3 who
        /// leaves group 5 keeps application 3. If the user then leaves group 7, the apluziv row is
        /// deleted too.
        /// </summary>
        public bool UzivatelOdebratAplikacniRoli(int idUzivatel, int idAplikace, int idSkupina, ref enChyba kodChyby)
        {
            if (idAplikace == 0)
            {
                kodChyby = enChyba.IdAplikaceJeNula;
                return false;
            }
            if (idUzivatel == 0)
            {
                kodChyby = enChyba.IdUzivateleJeNula;
                return false;
            }
            if (idSkupina == 0)
            {
                kodChyby = enChyba.IdSkupinyJeNula;
                return false;
            }

            enChyba chyba = enChyba.BezChyby;
            if (!this.ExistujeAplikacePodleId(idAplikace, ref chyba) || !this.ExistujeUzivatelPodleId(idUzivatel, ref chyba) || !this.ExistujeSkupinaAplikacePodleId(idAplikace, idSkupina, ref chyba))
            {
                kodChyby = chyba;
                return false;
            }
            chyba = enChyba.BezChyby;
            bool jeClenem = this.UzivatelJeVeSkupine(idUzivatel, idSkupina, ref chyba);
            if (chyba != enChyba.BezChyby)
            {
                kodChyby = chyba;
                return false;
            }
            // A user who is not in the group gets true with kodChyby set to
            // UzivatelNeniZarazenVeSkupine, so callers must read the code to tell this apart from
            // a real removal.
            if (!jeClenem)
            {
                kodChyby = enChyba.UzivatelNeniZarazenVeSkupine;
                return true;
            }
            // The removal writes its errors to chyba, so the check that follows reacts to them.
            this.UzivatelOdebratZeSkupiny(idUzivatel, idAplikace, idSkupina, ref chyba);
            if (chyba != enChyba.BezChyby)
            {
                kodChyby = chyba;
                return false;
            }

            // Checked after the delete, so the group just left no longer counts.
            bool zustalClenemAplikace = this.UzivatelJeClenemJakekolivSkupinyAplikace(idUzivatel, idAplikace, ref chyba);
            if (chyba != enChyba.BezChyby)
            {
                kodChyby = chyba;
                return false;
            }
            if (zustalClenemAplikace) return true;

            // UzivatelOdebratAplikaci runs its own checks; if the user has no apluziv row it
            // reports UzivatelNemaAplikaci, and this method returns false.
            bool success = UzivatelOdebratAplikaci(idUzivatel, idAplikace, ref chyba);
            if (chyba != enChyba.BezChyby)
            {
                kodChyby = chyba;
                return false;
            }
            return success;
        }

        /// <summary>
        /// Inserts one (id_uziv, id_skup) row into uzivsk after checking that the user exists and
        /// that the group belongs to idAplikace, which is used only for that check. It does not
        /// test for an existing membership, so callers do that first with UzivatelJeVeSkupine. SQL
        /// errors are logged and returned as false with ChybaVykonaniSqlPrikazu, not thrown.
        /// </summary>
        private bool UzivatelZaraditDoSkupiny(int idUzivatel, int idAplikace, int idSkupina, ref enChyba kodChyby)
        {
            if (idUzivatel == 0)
            {
                kodChyby = enChyba.IdUzivateleJeNula;
                return false;
            }
            if (idSkupina == 0)
            {
                kodChyby = enChyba.IdSkupinyJeNula;
                return false;
            }

            enChyba chyba = enChyba.BezChyby;
            if (!this.ExistujeUzivatelPodleId(idUzivatel, ref chyba) || !this.ExistujeSkupinaAplikacePodleId(idAplikace, idSkupina, ref chyba))
            {
                kodChyby = chyba;
                return false;
            }
            chyba = enChyba.BezChyby;
            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD = this._dataConn.GetNewCommand();
                objCMD.Parameters.Add("@idUzivatel", OleDbType.Integer).Value = idUzivatel;
                objCMD.Parameters.Add("@idSkupina", OleDbType.Integer).Value = idSkupina;
                // Both ids are bound as parameters, in the order of the column list.
                objCMD.CommandText = "INSERT INTO " + Fenix1Tabulky.UzivSk.Value.ToString() + " (id_uziv, id_skup) Values (?, ?)";
                this._dataConn.ExecuteNonQuery(objCMD);
            }
            catch (Exception ex)
            {
                kodChyby = enChyba.ChybaVykonaniSqlPrikazu;
                string messTxt = "Chyba při zařazení uživateli do skupiny: idUzivatel=" + idUzivatel.ToString() + ", idSkupina=" + idSkupina.ToString();
                new Syvafen.Core.TraceLog().TraceException(ex, Environment.NewLine + "metoda ws: AplikaceFenix1.UzivatelZaraditDoSkupiny: " + messTxt + Environment.NewLine, Syvafen.Core.enTraceLineType.ERROR);
                return false;
            }
            chyba = enChyba.BezChyby;
            return true;
        }

        /// <summary>
        /// Deletes the user's uzivsk row for the group after the same user and group checks as
        /// UzivatelZaraditDoSkupiny. Errors are handled the same way: logged, then false with
        /// ChybaVykonaniSqlPrikazu.
        /// </summary>
        private bool UzivatelOdebratZeSkupiny(int idUzivatel, int idAplikace, int idSkupina, ref enChyba kodChyby)
        {
            if (idUzivatel == 0)
            {
                kodChyby = enChyba.IdUzivateleJeNula;
                return false;
            }
            if (idSkupina == 0)
            {
                kodChyby = enChyba.IdSkupinyJeNula;
                return false;
            }

            enChyba chyba = enChyba.BezChyby;
            if (!this.ExistujeUzivatelPodleId(idUzivatel, ref chyba) || !this.ExistujeSkupinaAplikacePodleId(idAplikace, idSkupina, ref chyba))
            {
                kodChyby = chyba;
                return false;
            }
            chyba = enChyba.BezChyby;
            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD = this._dataConn.GetNewCommand();

                objCMD.CommandText = "DELETE FROM " + Fenix1Tabulky.UzivSk.Value.ToString() + " WHERE id_uziv= " + idUzivatel.ToString() + " AND id_skup=" + idSkupina.ToString();
                this._dataConn.ExecuteNonQuery(objCMD);
            }
            catch (Exception ex)
            {
                kodChyby = enChyba.ChybaVykonaniSqlPrikazu;
                string messTxt = "Chyba při odebírání uživatele ze skupiny: idUzivatel=" + idUzivatel.ToString() + ", idSkupina=" + idSkupina.ToString();
                new Syvafen.Core.TraceLog().TraceException(ex, Environment.NewLine + "metoda ws: AplikaceFenix1.UzivatelOdebratZeSkupiny: " + messTxt + Environment.NewLine, Syvafen.Core.enTraceLineType.ERROR);
                return false;
            }
            chyba = enChyba.BezChyby;
            return true;
        }

        #region Privatni metody

        /// <summary>
        /// Passes the trimmed login and password to Crypto.SavePwd and returns its result; how the
        /// password is stored is decided there.
        /// </summary>
        private bool UlozitHesloUzivatele(string login, string heslo)
        {
            bool vysl = Syvafen.Core.Data.Crypto.SavePwd(login.Trim(), heslo.Trim());
            if (!vysl)
                return false;
            return true;
        }

        /// <summary>
        /// Returns true only when exactly one row has the domain key and its trimmed value is
        /// non-empty. No row sets NenalezenaPolozkaProDomenu and more than one sets
        /// PolozkaProDomenuNeniUnikatni, both with false. One row with a blank value returns false
        /// with no code, which means AD is off. Query errors set ChybaVykonaniSqlPrikazu and throw
        /// DataException.
        /// </summary>
        private bool JeZapnutaADAutentizace(ref enChyba kodChyby)
        {
            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD.CommandText = string.Format("SELECT hodnota_polozky FROM " + Fenix1Tabulky.SauUzivNast.Value.ToString()
                    + " WHERE nazev_polozky='" + this._polozkaDomeny + "'");

                DataTable dt = this._dataConn.GetData(objCMD);
                if (dt.Rows.Count == 0)
                {
                    kodChyby = enChyba.NenalezenaPolozkaProDomenu;
                    return false;
                }
                if (dt.Rows.Count > 1)
                {
                    kodChyby = enChyba.PolozkaProDomenuNeniUnikatni;
                    return false;
                }
                // Convert.ToString turns DBNull into an empty string, so a null stored value also
                // reads as off.
                if (Convert.ToString(dt.Rows[0]["hodnota_polozky"]).Trim().Length > 0)
                    return true;
            }
            catch (Exception ex)
            {
                kodChyby = enChyba.ChybaVykonaniSqlPrikazu;
                throw new Syvafen.Core.Exceptions.DataException("Chyba při zjištění zapnutí autentizace AD", ex);
            }
            return false;
        }

        /// <summary>
        /// Returns MAX of the table's id column plus one; for example, MAX(id_nastaveni) = 7 gives
        /// 8. Only SauUzivNast (id_nastaveni) and Uzivatel (id_uziv) have a column mapped, and they
        /// are the only tables passed in here. Errors are thrown as DataException naming the table.
        /// </summary>
        private int ZiskatMaximalniId(Fenix1Tabulky tabulka)
        {
            int idCislo = 0;
            string tab = string.Empty;
            string sloupec = string.Empty;
            if (string.IsNullOrEmpty(tabulka.ToString())) return 0;
            string res = string.Empty;

            DataConnector objDC = DataConnector.GetInstance(SQLConfig.enUloziste.zdrojDatFenix1);
            System.Data.OleDb.OleDbCommand objCMD = objDC.GetNewCommand();
            objCMD.CommandType = CommandType.Text;
            tab = tabulka.Value.ToString();
            // Tables are compared by Value because each Fenix1Tabulky property returns a new
            // instance, so a reference comparison would not match.
            if (tab == Fenix1Tabulky.SauUzivNast.Value.ToString()) sloupec = "id_nastaveni";
            if (tab == Fenix1Tabulky.Uzivatel.Value.ToString()) sloupec = "id_uziv";
            res = "SELECT MAX(" + sloupec + ") FROM " + tab;

            try
            {
                objCMD.CommandText = res;
                // On an empty table, where MAX is null, the next id is 1.
                idCislo = objDC.GetScalar(objCMD).GetValueOrDefault();
            }
            catch (Exception ex)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při získání hodnoty Id z tabulky " + tab + ". ", ex);
            }
            return idCislo + 1;
        }

        /// <summary>
        /// True when aplikace has a row with the id. Id 0 gives IdAplikaceJeNula and a missing row
        /// gives AplikaceNenalezenaPodleId, both with false. Unlike ExistujeSkupinaAplikacePodleId,
        /// a SQL error is thrown as DataException, so callers get an exception instead of a code.
        /// </summary>
        private bool ExistujeAplikacePodleId(int idAplikace, ref enChyba kodChyby)
        {
            if (idAplikace == 0)
            {
                kodChyby = enChyba.IdAplikaceJeNula;
                return false;
            }
            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD.CommandText = string.Format("SELECT id_apl FROM aplikace WHERE id_apl=" + idAplikace.ToString());

                if (this._dataConn.GetData(objCMD).Rows.Count == 0)
                {
                    kodChyby = enChyba.AplikaceNenalezenaPodleId;
                    return false;
                }
            }
            catch (Exception ex)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při testu existence aplikace s id=" + idAplikace.ToString(), ex);
            }
            return true;
        }

        /// <summary>
        /// Same pattern for uzivatel: IdUzivateleJeNula, UzivatelNenalezenPodleId, or DataException
        /// on a SQL error.
        /// </summary>
        private bool ExistujeUzivatelPodleId(int idUzivatel, ref enChyba kodChyby)
        {
            if (idUzivatel == 0)
            {
                kodChyby = enChyba.IdUzivateleJeNula;
                return false;
            }
            try
            {
                OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD.CommandText = string.Format("SELECT id_uziv FROM uzivatel WHERE id_uziv =" + idUzivatel.ToString());

                if (this._dataConn.GetData(objCMD).Rows.Count == 0)
                {
                    kodChyby = enChyba.UzivatelNenalezenPodleId;
                    return false;
                }
            }
            catch (Exception ex)
            {
                throw new Syvafen.Core.Exceptions.DataException("Chyba při testu existence uživatele s id=" + idUzivatel.ToString(), ex);
            }
            return true;
        }

        /// <summary>
        /// Checks that the group exists in aplskup under the given application, so a group id that
        /// belongs to another application counts as not found. SQL errors are logged and returned
        /// as false with ChybaVykonaniSqlPrikazu rather than thrown.
        /// </summary>
        private bool ExistujeSkupinaAplikacePodleId(int idAplikace, int idSkupina, ref enChyba kodChyby)
        {
            if (idAplikace == 0)
            {
                kodChyby = enChyba.IdAplikaceJeNula;
                return false;
            }
            if (idSkupina == 0)
            {
                kodChyby = enChyba.IdSkupinyJeNula;
                return false;
            }
            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD.CommandText = string.Format("SELECT id_skup FROM " + Fenix1Tabulky.AplSkup.Value.ToString() + " WHERE id_apl =" + idAplikace.ToString() + " AND id_skup =" + idSkupina.ToString());

                if (this._dataConn.GetData(objCMD).Rows.Count == 0)
                {
                    kodChyby = enChyba.SkupinaAplikaceNenalezenaPodleId;
                    return false;
                }
            }
            catch (Exception ex)
            {
                kodChyby = enChyba.ChybaVykonaniSqlPrikazu;
                string messTxt = "Chyba při testu existence skupiny: idAplikace =" + idAplikace.ToString() + " a idSkupina =" + idSkupina.ToString();
                new Syvafen.Core.TraceLog().TraceException(ex, Environment.NewLine + "metoda ws: AplikaceFenix1.ExistujeSkupinaAplikacePodleId: " + messTxt + Environment.NewLine, Syvafen.Core.enTraceLineType.ERROR);
                return false;
            }
            return true;
        }
    
        /// <summary>
        /// Tells whether apluziv has a row for the pair. kodChyby is set to BezChyby before the
        /// query, so false with BezChyby means "not assigned", and false with any other code means
        /// the check itself failed.
        /// </summary>
        private bool UzivatelMaPrirazenouAplikaci(int idUzivatel, int idAplikace, ref enChyba kodChyby)
        {
            if (idUzivatel == 0)
            {
                kodChyby = enChyba.IdUzivateleJeNula;
                return false;
            }
            if (idAplikace == 0)
            {
                kodChyby = enChyba.IdAplikaceJeNula;
                return false;
            }
            kodChyby = enChyba.BezChyby;
            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD.CommandText = string.Format("SELECT id_apl FROM " + Fenix1Tabulky.AplUziv.Value.ToString()
                    + " WHERE id_uziv =" + idUzivatel.ToString() + " AND id_apl =" + idAplikace.ToString());

                if (this._dataConn.GetData(objCMD).Rows.Count == 0)
                {
                    return false;
                }
            }
            catch (Exception ex)
            {
                kodChyby = enChyba.ChybaVykonaniSqlPrikazu;
                string messTxt = "Chyba při testu přiřazení aplikace k uživateli s idUzivatel=" + idUzivatel.ToString() + ", idAplikace=" + idAplikace.ToString();
                new Syvafen.Core.TraceLog().TraceException(ex, Environment.NewLine + "metoda ws: AplikaceFenix1.UzivatelMaPrirazenouAplikaci: " + messTxt + Environment.NewLine, Syvafen.Core.enTraceLineType.ERROR);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Same convention for membership in uzivsk; it does not check which application the group
        /// belongs to.
        /// </summary>
        private bool UzivatelJeVeSkupine(int idUzivatel, int idSkupina, ref enChyba kodChyby)
        {
            if (idUzivatel == 0)
            {
                kodChyby = enChyba.IdUzivateleJeNula;
                return false;
            }

            if (idSkupina == 0)
            {
                kodChyby = enChyba.IdSkupinyJeNula;
                return false;
            }

            kodChyby = enChyba.BezChyby;
            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD.CommandText = string.Format("SELECT id_uziv FROM " + Fenix1Tabulky.UzivSk.Value.ToString()
                    + " WHERE id_uziv =" + idUzivatel.ToString() + " AND id_skup =" + idSkupina.ToString());

                if (this._dataConn.GetData(objCMD).Rows.Count == 0)
                {
                    return false;
                }
            }
            catch (Exception ex)
            {
                kodChyby = enChyba.ChybaVykonaniSqlPrikazu;
                string messTxt = "Chyba při testu zařazení uživatele ve skupině s idUzivatel=" + idUzivatel.ToString() + ", idSkupina=" + idSkupina.ToString();
                new Syvafen.Core.TraceLog().TraceException(ex, Environment.NewLine + "metoda ws: AplikaceFenix1.UzivatelJeVeSkupine: " + messTxt + Environment.NewLine, Syvafen.Core.enTraceLineType.ERROR);
                return false;
            }
            return true;
        }

        /// <summary>
        /// True when the user is in at least one group that aplskup lists under the application;
        /// the subquery gathers that application's group ids. It uses the same false-with-code
        /// convention as UzivatelMaPrirazenouAplikaci.
        /// </summary>
        private bool UzivatelJeClenemJakekolivSkupinyAplikace(int idUzivatel, int idAplikace, ref enChyba kodChyby)
        {
            if (idUzivatel == 0)
            {
                kodChyby = enChyba.IdUzivateleJeNula;
                return false;
            }

            if (idAplikace == 0)
            {
                kodChyby = enChyba.IdAplikaceJeNula;
                return false;
            }
            kodChyby = enChyba.BezChyby;
            try
            {
                System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
                objCMD.CommandType = CommandType.Text;
                objCMD.CommandText = 
                    "SELECT id_uziv FROM " + Fenix1Tabulky.UzivSk.Value.ToString()
                    + " WHERE id_skup IN (SELECT id_skup FROM " + Fenix1Tabulky.AplSkup.Value.ToString() + " WHERE  id_apl= " + idAplikace.ToString() +")"
                    + "  AND id_uziv=" + idUzivatel.ToString();

                if (this._dataConn.GetData(objCMD).Rows.Count == 0)
                {
                    return false;
                }
            }
            catch (Exception ex)
            {
                kodChyby = enChyba.ChybaVykonaniSqlPrikazu;
                string messTxt = "Chyba při testu zařazení uživatele v nejaké skupině aplikace: idUzivatel=" + idUzivatel.ToString() + ", idAplikace=" + idAplikace.ToString();
                new Syvafen.Core.TraceLog().TraceException(ex, Environment.NewLine + "metoda ws: AplikaceFenix1.UzivatelJeClenemJakekolivSkupinyAplikace: " + messTxt + Environment.NewLine, Syvafen.Core.enTraceLineType.ERROR);
                return false;
            }
            return true;
        }

        /// <summary>
        /// For every owner in majitel, links the application, the user and the application-user
        /// pair to the owner's ico, by deleting and then reinserting rows in apl_maj, uzivmaj and
        /// apl_maj_uziv. Deleting first keeps one row per combination when the method runs again;
        /// three non-blank ico values give 18 statements. The first failing step stops the loop
        /// with ChybaMetodyPrirazeniVsemIcoMajitele, and rows already written stay unless the
        /// caller rolls back.
        /// </summary>
        private bool PrirazeniVsemIcoMajitele(int idAplikace, int idUzivatel, ref enChyba kodChyby)
        {
            System.Data.OleDb.OleDbCommand objCMD = this._dataConn.GetNewCommand();
            objCMD.CommandType = CommandType.Text;
            objCMD.CommandText = string.Format("SELECT ico FROM majitel");

            // This GetData call is outside any try, so a failure of this query reaches the caller
            // as an exception rather than as a code.
            DataTable dt = this._dataConn.GetData(objCMD);
            if (dt.Rows.Count == 0)
            {
                kodChyby = enChyba.TabulkaMajiteluJePrazdna;
                return false;
            }
            
            for (int i = 0; i < dt.Rows.Count; i++)
            {
                // A null or blank ico trims to an empty string and is skipped, so it produces no
                // rows.
                string ico = Convert.ToString(dt.Rows[i]["ico"]).Trim();
                if (!string.IsNullOrEmpty(ico))
                {
                    // A new command is taken for each step because each helper adds its parameters
                    // to the command it is given; reusing one would leave the previous step's
                    // parameters bound by position.
                    System.Data.OleDb.OleDbCommand objCMDdel = this._dataConn.GetNewCommand();
                    if (!this.AplMajDelete(idAplikace, ico, objCMDdel))
                    {
                        kodChyby = enChyba.ChybaMetodyPrirazeniVsemIcoMajitele;
                        return false;
                    }

                    objCMDdel = this._dataConn.GetNewCommand();
                    if (!this.AplMajInsert(idAplikace, ico, objCMDdel))
                    {
                        kodChyby = enChyba.ChybaMetodyPrirazeniVsemIcoMajitele;
                        return false;
                    }

                    objCMDdel = this._dataConn.GetNewCommand();
                    if (!this.UzivMajDelete(idUzivatel, ico, objCMDdel))
                    {
                        kodChyby = enChyba.ChybaMetodyPrirazeniVsemIcoMajitele;
                        return false;
                    }

                    objCMDdel = this._dataConn.GetNewCommand();
                    if (!this.UzivMajInsert(idUzivatel, ico, objCMDdel))
                    {
                        kodChyby = enChyba.ChybaMetodyPrirazeniVsemIcoMajitele;
                        return false;
                    }

                    objCMDdel = this._dataConn.GetNewCommand();
                    if (!this.AplMajUzivDelete(idAplikace, idUzivatel, ico, objCMDdel))
                    {
                        kodChyby = enChyba.ChybaMetodyPrirazeniVsemIcoMajitele;
                        return false;
                    }

                    objCMDdel = this._dataConn.GetNewCommand();
                    if (!this.AplMajUzivInsert(idAplikace, idUzivatel, ico, objCMDdel))
                    {
                        kodChyby = enChyba.ChybaMetodyPrirazeniVsemIcoMajitele;
                        return false;
                    }
                }
            }
            kodChyby = enChyba.BezChyby;
            return true;
        }

        /// <summary>
        /// Deletes the apl_maj row for the application and ico. ico is the only ? parameter, and
        /// the id is written into the text. Errors are logged and returned as false.
        /// </summary>
        private bool AplMajDelete(int idAplikace, string ico, System.Data.OleDb.OleDbCommand objCMD)
        {
            try
            {
                objCMD.Parameters.Add("@ico", OleDbType.VarChar).Value = ico;
                objCMD.CommandText = "DELETE FROM apl_maj WHERE id_apl =" + idAplikace.ToString() + " AND ico = ?";
                this._dataConn.ExecuteNonQuery(objCMD);
            }
            catch (Exception ex)
            {
                string messTxt = "Chyba při DELETE v tabulce apl_maj pro idAplikace=" + idAplikace.ToString() + " a ico=" + ico.ToString();
                new Syvafen.Core.TraceLog().TraceException(ex, Environment.NewLine + "metoda ws: AplikaceFenix1.AplMajDelete: " + messTxt + Environment.NewLine, Syvafen.Core.enTraceLineType.ERROR);
                return false;
            }
            return true;
        }
        /// <summary>
        /// Adds the apl_maj row; the parameters go in id_apl, ico order to match the ? marks.
        /// </summary>
        private bool AplMajInsert(int idAplikace, string ico, System.Data.OleDb.OleDbCommand objCMD)
        {
            try
            {
                objCMD.Parameters.Add("@idAplikace", OleDbType.Integer).Value = idAplikace;
                objCMD.Parameters.Add("@ico", OleDbType.VarChar).Value = ico;
                objCMD.CommandText = "INSERT INTO apl_maj (id_apl, ico) Values (?, ?)";
                this._dataConn.ExecuteNonQuery(objCMD);
            }
            catch (Exception ex)
            {
                string messTxt = "Chyba při INSERT do tabulky apl_maj pro idAplikace=" + idAplikace.ToString() + " a ico=" + ico.ToString();
                new Syvafen.Core.TraceLog().TraceException(ex, Environment.NewLine + "metoda ws: AplikaceFenix1.AplMajInsert: " + messTxt + Environment.NewLine, Syvafen.Core.enTraceLineType.ERROR);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Deletes the uzivmaj row for the user and ico; errors are handled the same way as in
        /// AplMajDelete.
        /// </summary>
        private bool UzivMajDelete(int idUzivatel, string ico, System.Data.OleDb.OleDbCommand objCMD)
        {
            try
            {
                objCMD.Parameters.Add("@ico", OleDbType.VarChar).Value = ico;
                objCMD.CommandText = "DELETE FROM uzivmaj WHERE id_uziv =" + idUzivatel.ToString() + " AND ico = ?";
                this._dataConn.ExecuteNonQuery(objCMD);
            }
            catch (Exception ex)
            {
                string messTxt = "Chyba při DELETE v tabulce uzivmaj pro idUzivatel=" + idUzivatel.ToString() + " a ico=" + ico.ToString();
                new Syvafen.Core.TraceLog().TraceException(ex, Environment.NewLine + "metoda ws: AplikaceFenix1.UzivMajDelete: " + messTxt + Environment.NewLine, Syvafen.Core.enTraceLineType.ERROR);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Adds the uzivmaj row for the user and ico, with parameters in column order.
        /// </summary>
        private bool UzivMajInsert(int idUzivatel, string ico, System.Data.OleDb.OleDbCommand objCMD)
        {
            try
            {
                objCMD.Parameters.Add("@idUzivatel", OleDbType.Integer).Value = idUzivatel;
                objCMD.Parameters.Add("@ico", OleDbType.VarChar).Value = ico;
                objCMD.CommandText = "INSERT INTO uzivmaj (id_uziv, ico) Values (?, ?)";
                this._dataConn.ExecuteNonQuery(objCMD);
            }
            catch (Exception ex)
            {
                string messTxt = "Chyba při INSERT do tabulky uzivmaj pro idUzivatel=" + idUzivatel.ToString() + " a ico=" + ico.ToString();
                new Syvafen.Core.TraceLog().TraceException(ex, Environment.NewLine + "metoda ws: AplikaceFenix1.UzivMajInsert: " + messTxt + Environment.NewLine, Syvafen.Core.enTraceLineType.ERROR);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Deletes the apl_maj_uziv row for the application, user and ico; only ico is bound as a
        /// parameter.
        /// </summary>
        private bool AplMajUzivDelete(int idAplikace, int idUzivatel, string ico, System.Data.OleDb.OleDbCommand objCMD)
        {
            try
            {
                objCMD.Parameters.Add("@ico", OleDbType.VarChar).Value = ico;
                objCMD.CommandText = "DELETE FROM apl_maj_uziv WHERE id_apl =" + idAplikace.ToString() + " AND id_uziv =" + idUzivatel.ToString() + " AND ico = ?";
                this._dataConn.ExecuteNonQuery(objCMD);
            }
            catch (Exception ex)
            {
                string messTxt = "Chyba při DELETE v tabulce apl_maj_uziv pro idAplikace=" + idAplikace.ToString() + ", idUzivatel=" + idUzivatel.ToString() + " a ico=" + ico.ToString();
                new Syvafen.Core.TraceLog().TraceException(ex, Environment.NewLine + "metoda ws: AplikaceFenix1.AplMajUzivDelete: " + messTxt + Environment.NewLine, Syvafen.Core.enTraceLineType.ERROR);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Adds the apl_maj_uziv row; the three parameters follow the column order id_apl, id_uziv,
        /// ico.
        /// </summary>
        private bool AplMajUzivInsert(int idAplikace, int idUzivatel, string ico, System.Data.OleDb.OleDbCommand objCMD)
        {
            try
            {
                objCMD.Parameters.Add("@idAplikace", OleDbType.Integer).Value = idAplikace;
                objCMD.Parameters.Add("@idUzivatel", OleDbType.Integer).Value = idUzivatel;
                objCMD.Parameters.Add("@ico", OleDbType.VarChar).Value = ico;
                objCMD.CommandText = "INSERT INTO apl_maj_uziv (id_apl, id_uziv, ico) Values (?, ?, ?)";
                this._dataConn.ExecuteNonQuery(objCMD);
            }
            catch (Exception ex)
            {
                string messTxt = "Chyba při INSERT do tabulky apl_maj_uziv pro idAplikace=" + idAplikace.ToString() + ", idUzivatel=" + idUzivatel.ToString() + " a ico=" + ico.ToString();
                new Syvafen.Core.TraceLog().TraceException(ex, Environment.NewLine + "metoda ws: AplikaceFenix1.UzivMajInsert: " + messTxt + Environment.NewLine, Syvafen.Core.enTraceLineType.ERROR);
                return false;
            }
            return true;
        }

        #endregion

        #region pomocne tridy

        /// <summary>
        /// Names the tables used in built SQL. The constructor is private, so the five static
        /// properties are the only way to get an instance, and each call returns a new one; setting
        /// Value changes only that instance.
        /// </summary>
        private class Fenix1Tabulky
        {
            private Fenix1Tabulky(string value) { Value = value; }
            public string Value { get; set; }
            public static Fenix1Tabulky SauUzivNast { get { return new Fenix1Tabulky("sau_uziv_nast"); } }
            public static Fenix1Tabulky Uzivatel { get { return new Fenix1Tabulky("uzivatel"); } }
            public static Fenix1Tabulky AplUziv { get { return new Fenix1Tabulky("apluziv"); } }
            public static Fenix1Tabulky AplSkup { get { return new Fenix1Tabulky("aplskup"); } }
            public static Fenix1Tabulky UzivSk { get { return new Fenix1Tabulky("uzivsk"); } }
        }

        #endregion
    }
}

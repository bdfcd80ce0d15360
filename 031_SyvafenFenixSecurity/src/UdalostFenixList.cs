/*
 * Writes events as rows of sau_logfenix through OleDb, using Connection's connection string and
 * module shortcut. The Trace overloads prefix the text with the calling method's full name, and
 * the audit variant appends the Windows account, SID, machine and session. All of them end in
 * ZapisUdalostFenix, which draws a key with Data.GetNextID and inserts the row inside one
 * transaction. A process-wide _disabled switch silences writes. A per-thread _isLogging flag drops
 * writes started while a write on the same thread is still running, and a failed write is rolled
 * back and rethrown.
 */
using System;
using System.Diagnostics;
using System.Data.OleDb;
using System.Reflection;
using System.Security.Principal;
using System.Data;

namespace Syvafen.Fenix.Security
{
    class UdalostFenixList
    {
        /// <summary>
        /// Login written when no user is known; ZapisUdalostFenix stores it as "-".
        /// </summary>
        internal const string c_emptyString = "";

        /// <summary>
        /// Kept per thread, so one thread's write in progress never suppresses another thread's
        /// event.
        /// </summary>
        [ThreadStatic]
        private static bool _isLogging = false;
        /// <summary>
        /// Shared by all threads: DisableLogging on any thread silences writes everywhere until
        /// EnableLogging.
        /// </summary>
        private static bool _disabled = false;

        internal static void DisableLogging()
        {
            _disabled = true;
        }

        internal static void EnableLogging()
        {
            _disabled = false;
        }

        internal static bool LoggingIsEnabled
        {
            get
            {
                return !_disabled;
            }
        }

        /// <summary>
        /// Only the one-letter code from mfGetStrInfo reaches the database; the numeric values are
        /// not stored.
        /// </summary>
        internal enum ZapisLogExInfo
        {
            PrihlaseniOdhlaseniUzivatele = 0x00,
            Informace = 0x01,
            ObecnaChyba = 0x02,
            KritickaOperace = 0x03,
            Varovani = 0x04,
            DBTransakce = 0x05,
            HistorieEntity = 0x06
        }

        /// <summary>
        /// Zapise udalost do databaze s identifikaci volajici metody
        /// </summary>
        /// <param name="popis">Zprava udalosti</param>
        /// <param name="ex">Vyjimka ke zprave udalosti, muze byt null</param>
        public static void ZapisUdalostFenixTrace(string popis, Exception ex, string login, ZapisLogExInfo info, object vazbaId = null, object vazbaTyp = null)
        {
            // Checked first so that no stack trace is built while logging is off.
            if (_disabled)
            {
                return;
            }

            // Frame 1 is the direct caller of this overload, so a wrapper method would be reported
            // in place of its own caller. Example: a call from Foo.Bar.Run writes "[Foo.Bar.Run] "
            // before the text.
            MethodBase callingMethod = new StackTrace().GetFrame(1).GetMethod();
            string sNameSpace = callingMethod.DeclaringType.Namespace;
            string sClassName = callingMethod.DeclaringType.Name;
            string sMethodName = callingMethod.Name;
            string sFullMethodIdentify = sNameSpace + "." + sClassName + "." + sMethodName;

            if (popis.EndsWith(string.Format("{0}!", '\u00A0') /* nalepka */))
            {
                popis = popis.Substring(0, popis.Length - 2) + ":";
            }

            if (ex != null)
            {
                popis += " " + ex.Message;
            }

            ZapisUdalostFenix("[" + sFullMethodIdentify + "] " + popis, login, info, vazbaId, vazbaTyp);
           
        }

        /// <summary>
        /// Same caller prefix as above, but without exception text or the non-breaking-space
        /// rewrite.
        /// </summary>
        public static void ZapisUdalostFenixTrace(string popis, string login, ZapisLogExInfo info, object vazbaId = null, object vazbaTyp = null)
        {
            if (_disabled)
            {
                return;
            }

            MethodBase callingMethod = new StackTrace().GetFrame(1).GetMethod();
            string sNameSpace = callingMethod.DeclaringType.Namespace;
            string sClassName = callingMethod.DeclaringType.Name;
            string sMethodName = callingMethod.Name;
            string sFullMethodIdentify = sNameSpace + "." + sClassName + "." + sMethodName;

            ZapisUdalostFenix("[" + sFullMethodIdentify + "] " + popis, login, info, vazbaId, vazbaTyp);      

           
        }

        /// <summary>
        /// Vytvari zaznam a pripojuje informaci, ktery uzivatel je momentalne prihlaseny
        /// </summary>
        /// <param name="popis">Popisek</param>
        /// <param name="login">Login</param>
        /// <param name="info">Priorita</param>
        public static void ZapisUdalostFenixWithAuditIdentity(string popis, string login, ZapisLogExInfo info, object vazbaId = null, object vazbaTyp = null)
        {
            // Adds no caller prefix. The text becomes, for example, "Export -> <account> [<SID>] @
            // <machine> (Session:<id>)". The identity is read even while logging is disabled,
            // since only ZapisUdalostFenix checks the switch.
            popis = popis + " -> " + GetAuditIdentity();
            ZapisUdalostFenix(popis, login, info, vazbaId, vazbaTyp);
        }

        /// <summary>
        /// Zapise udalost do databaze
        /// </summary>
        /// <param name="popis">Zprava udalosti</param>
        public static void ZapisUdalostFenix(string popis, string login, ZapisLogExInfo info, object vazbaId = null, object vazbaTyp = null)
        {
            if (_isLogging)
            {
                // zabraňuje rekurzivnímu logování
                return;
            }

            if (_disabled)
            {
                return;
            }

            OleDbTransaction transaction = null;
            // Připojeni k databazi
            string strAppShortCut = Connection.ModuleShortcut;
            if (string.IsNullOrEmpty(strAppShortCut))
            {
                // expektuje se, že to nesmyslné nebude, protože z Processu nebereme full name, ale jenom jméno, ale kdyby náhodou
                strAppShortCut = getCurrentAppShortCut();
            }
            using (OleDbConnection cn = new OleDbConnection(Connection.ConnectionString))
            {
                try
                {
                    // Set before the connection opens, so an event logged on this thread from
                    // GetNextID or the insert is dropped rather than recursing. The finally clears
                    // it on every exit.
                    _isLogging = true;
                    cn.Open();
                    transaction = cn.BeginTransaction(IsolationLevel.ReadCommitted);

                    // The key is drawn with the same connection and transaction as the insert.
                    int intNewIDklic = Data.GetNextID("sau_logfenix", "klic", cn, transaction);

                    // Vlozeni
                    using (OleDbCommand cmd = new OleDbCommand(
                        @"INSERT INTO sau_logfenix (klic, popis, uloha, login_uziv, info, datum, cas, vazba_id, vazba_typ)" +
                        "VALUES (?,?,?,?,?,?,?,?,?)",
                        cn, transaction))
                    {
                        // OleDb binds "?" placeholders by position, so parameters must be added in
                        // the INSERT's column order; their names don't affect binding.
                        cmd.Parameters.Add(new OleDbParameter("klic", OleDbType.Integer)).Value = intNewIDklic;
                        // The text is cut to its first 250 characters, and the module shortcut
                        // below is cut to 8 the same way.
                        cmd.Parameters.Add(new OleDbParameter("popis", OleDbType.VarChar, 250)).Value = popis.Length > 250
                                                                                                            ? popis.Substring(0, 250)
                                                                                                            : popis;
                        cmd.Parameters.Add(new OleDbParameter("uloha", OleDbType.Char, 8)).Value = strAppShortCut.Length > 8
                                                                                                       ? strAppShortCut.Substring(0, 8)
                                                                                                       : strAppShortCut;
                        // A null or blank login is stored as "-"; other logins are trimmed but not
                        // shortened here.
                        cmd.Parameters.Add(new OleDbParameter("login_uziv", OleDbType.VarChar, 20)).Value = string.IsNullOrWhiteSpace(login)
                                                                                                                ? "-"
                                                                                                                : login.Trim();
                        cmd.Parameters.Add(new OleDbParameter("info", OleDbType.Char, 1)).Value = mfGetStrInfo(info);
                        cmd.Parameters.Add(new OleDbParameter("datum", OleDbType.Date)).Value = DateTime.Now;
                        // Date and time come from separate DateTime.Now reads; the time is stored
                        // as a 24-hour HH:mm:ss string.
                        cmd.Parameters.Add(new OleDbParameter("cas", OleDbType.Char)).Value = DateTime.Now.ToString("HH:mm:ss");
                        if (vazbaId != null)
                        {
                            int intId;
                            // Any value whose text parses as an int is accepted: 42 or "42" store
                            // 42, while "A7" or 3.5 store NULL.
                            if (int.TryParse(vazbaId.ToString(), out intId))
                            {
                                cmd.Parameters.Add(new OleDbParameter("vazba_id", OleDbType.Integer)).Value = intId;
                            }
                            else
                            {
                                cmd.Parameters.Add(new OleDbParameter("vazba_id", OleDbType.Integer)).Value = DBNull.Value;
                            }
                        }
                        else
                        {
                            cmd.Parameters.Add(new OleDbParameter("vazba_id", OleDbType.Integer)).Value = DBNull.Value;
                        }
                        if (vazbaTyp != null)
                        {
                            cmd.Parameters.Add(new OleDbParameter("@vazba_typ", OleDbType.VarChar, 30)).Value = vazbaTyp.ToString();
                        }
                        else
                        {
                            cmd.Parameters.Add(new OleDbParameter("@vazba_typ", OleDbType.VarChar, 30)).Value = DBNull.Value;
                        }



                        cmd.ExecuteNonQuery();
                        transaction.Commit();
                    }
                    cn.Close();
                }
                catch (Exception ex)
                {
                    // Rollback errors are swallowed so that the original exception is the one
                    // reported.
                    try
                    {
                        if (transaction != null)
                        {
                            transaction.Rollback();
                        }
                    }
                    catch
                    {
                    }

                    // Ends in a non-breaking space and "!", the form that ZapisUdalostFenixTrace
                    // turns into ":" when such text is logged with an exception.
                    string mes = string.Format("Chyba při zaznamenávání události{0}!", '\u00A0');

                    if (Connection.ThroughComInterfaceCalled)
                    {
                        mes = InternalTools.AddErrorMessageRow(ex.Message, mes);
                    }
                    // Logging failures reach the caller as a plain Exception, with the original as
                    // InnerException.
                    throw new Exception(mes, ex);
                }
                finally
                {
                    _isLogging = false;
                }
            }
        }

        /// <summary>
        /// Maps each event kind to the one-character info column; values outside the enum fall back
        /// to "I".
        /// </summary>
        private static string mfGetStrInfo(ZapisLogExInfo Info)
        {
            switch (Info)
            {
                case ZapisLogExInfo.PrihlaseniOdhlaseniUzivatele:      // C
                    return "C";
                case ZapisLogExInfo.Informace:                  // I
                    return "I";
                case ZapisLogExInfo.ObecnaChyba:                  // E
                    return "E";
                case ZapisLogExInfo.KritickaOperace:         // S
                    return "S";
                case ZapisLogExInfo.Varovani:                  // W
                    return "W";
                case ZapisLogExInfo.DBTransakce:                   // T
                    return "T";
                case ZapisLogExInfo.HistorieEntity:                  // H
                    return "H";
                default:                                        // I
                    return "I";
            }
        }

        /// <summary>
        /// Derives a module code from the lowercased process name. Known names map to SSP, IDM or
        /// FENIX, and any three-letter name comes back upper-cased (tst gives TST). Other names
        /// keep their last eight characters in lower case, so myservicehost gives vicehost. Any
        /// exception yields an empty string, which is then stored as is.
        /// </summary>
        private static string getCurrentAppShortCut()
        {
            // SSP, IDM, TST, FENIX, ...
            string strShortCut = string.Empty;
            try
            {
                strShortCut = Process.GetCurrentProcess().ProcessName.Trim().ToLower();
                if (strShortCut.Contains("syvafen.fenix.spolecnyspoustec"))
                {
                    return "SSP";
                }
                if (strShortCut.Contains(".idm."))
                {
                    return "IDM";
                }
                if (strShortCut == "fenix")
                {
                    return "FENIX";
                }
                if (strShortCut.Length == 3) // známe strukturu pro 3 a do 8, ale tam dáváme název exe ... nakonec tam dáva jenom IDM pro IETimeout, takže bude "IDM"
                {
                    return strShortCut.ToUpper();
                }
            }
            catch
            {
                return string.Empty;
            }
            return strShortCut.Substring(Math.Max(0, strShortCut.Length - 8)); // když tam něco naleze a není to IDM nebo FENIX nebo SSP, dáváme rovnou to, co tam je (jméno exe), omezené na 8 znaků zprava, nás nemusí zajímat detail, ale jméno exe, správnost informace lze ověřit, ale to není potřeba
        }



        /// <summary>
        /// Substitutes UNKNOWN and NO-SID when the identity name or SID is missing, and adds the
        /// machine name and the process's terminal session ID.
        /// </summary>
        public static string GetAuditIdentity()
        {
            return $"{WindowsIdentity.GetCurrent()?.Name ?? "UNKNOWN"} [{WindowsIdentity.GetCurrent()?.User?.Value ?? "NO-SID"}] @ {Environment.MachineName} (Session:{Process.GetCurrentProcess().SessionId})";
        }
    }
}

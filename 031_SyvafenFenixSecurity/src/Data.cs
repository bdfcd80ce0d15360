/*
 * Stores and reads user sign-in data through OLE DB: password records in uziv_pwd and password
 * history in uziv_pwd_hist, both keyed by an encrypted login in unpadded base64, plus user rows in
 * uzivatel, per-user password state in uziv_pwd_tmr and settings in sau_uziv_nast. Most methods
 * open their own connection from Connection.ConnectionString. The delete helpers and GetNextID
 * instead take the caller's connection and open or close it only when it was closed. Failures are
 * logged, get the inner message appended when Connection.ThroughComInterfaceCalled is set, and are
 * rethrown wrapped. ReadUzivPwdTmrSettings fills the one shared cache, which the default-insert
 * and password-change methods read.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.OleDb;
using System.Text.RegularExpressions;

namespace Syvafen.Fenix.Security
{
    /// <summary>
    /// Keeps no connection between calls. The only instance state is the cached password-timer
    /// settings, so two Data instances can hold different snapshots of them.
    /// </summary>
    internal class Data
    {

        /// <summary>
        /// Null until ReadUzivPwdTmrSettings runs. Each run replaces it with a new object, so
        /// references taken earlier keep the old values.
        /// </summary>
        private UzivPwdTmrSettings _uzivPwdTmrSettings;

        /// <summary>
        /// Read-only view of the cache. It returns null before the first ReadUzivPwdTmrSettings
        /// call, which InsertDefaultUserExtendedParams and SetUserExtendedParamsByChangePassword
        /// both check for.
        /// </summary>
        public UzivPwdTmrSettings uzivPwdTmrSettings
        {
            get
            {
                return _uzivPwdTmrSettings;
            }
        }

        /// <summary>
        /// Vrátí nastavení šifrování a uloží
        /// </summary>
        /// <returns></returns>
        internal byte[] GetOrCreateLoginKey(bool reRead = false)
        {
            // Works in two phases. It first looks for an existing key row. When none exists, it
            // inserts one and calls itself once with reRead set, so the second pass either finds
            // the row or throws instead of recursing again.
            try
            {
                // One connection serves both the lookup and, when needed, the insert of a new key
                // row.
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    // The ten placeholders take ten candidate login hashes. ExecuteScalar returns
                    // the first column of the first matching row, so if several candidates are
                    // stored, only one of them is used, in whatever order the provider returns
                    // rows.
                    using (OleDbCommand cmd = new OleDbCommand("SELECT log_pwd_hash FROM uziv_pwd WHERE log_hash IN (?,?,?,?,?,?,?,?,?,?)", conn))
                    {
                        // The list must hold at least ten entries. A shorter list makes the
                        // indexer below throw, and the catch wraps that like any database failure.
                        List<byte[]> loginSettings = User.SettingLoginDbStrings();
                        for (int i = 0; i < 10; i++)
                        {
                            // OLE DB binds ? placeholders by position, so the parameter names are
                            // labels only. The loop order is what matches each value to its slot.
                            cmd.Parameters.Add(new OleDbParameter("log_hash_" + i.ToString(), OleDbType.VarChar, 96)).Value = loginSettings[i].ToBase64NoPadding();
                        }
                        object result = cmd.ExecuteScalar();
                        // ExecuteScalar gives null when no row matches. A stored NULL would arrive
                        // as DBNull, pass this test and yield an empty byte array.
                        if (result != null)
                        {
                            // The key returned is the ASCII text of the stored salt|hash string
                            // itself, not the base64-decoded bytes.
                            return System.Text.Encoding.ASCII.GetBytes(result.ToString());
                        }
                    }
                    // ochrana před nekonečnou smyčkou při neprůchozím ukládání
                    if (reRead)
                    {
                        // Thrown inside the try, so the catch below logs it and wraps it once
                        // more. The caller sees the generic identification message, with this one
                        // as the inner exception.
                        throw new Exception(string.Format("Chyba při identifikaci uživatele{0}!{1}Uložení konfiguračních hodnot se nezdařilo{0}!", (char)160, Environment.NewLine));
                    }

                    // pokud se kód v databázi nenašel, vytvoří se
                    Guid guid = Guid.NewGuid();
                    // A fresh random GUID string serves as the password, so every created key
                    // differs. HashPassword supplies the salt and hash stored below.
                    PwdCredencialBytes pwdCredential = UserPasswordSecurity.HashPassword("¤setting¤", guid.ToString());


                    // The insert reuses the connection opened for the lookup, after the lookup
                    // command has already been disposed.
                    using (OleDbCommand cmd = new OleDbCommand("INSERT INTO uziv_pwd (log_hash, log_pwd_hash) VALUES (?, ?)", conn))
                    {
                        // The key column gets SettingLoginDbStringRnd, while the re-read searches
                        // the ten SettingLoginDbStrings values. The second pass finds the new row
                        // only when this value is one of those ten; otherwise the reRead check
                        // throws.
                        cmd.Parameters.Add(new OleDbParameter("log_hash", OleDbType.VarChar, 96)).Value = User.SettingLoginDbStringRnd().ToBase64NoPadding();
                        // Stored as salt and hash, each in base64 without padding, joined by '|'.
                        // The separator cannot occur inside base64 text, which is what lets
                        // GetStoredUserCredentials split the value back apart.
                        cmd.Parameters.Add(new OleDbParameter("log_pwd_hash", OleDbType.VarChar, 256)).Value = pwdCredential.Salt.ToBase64NoPadding() + "|" + pwdCredential.Hash.ToBase64NoPadding();
                        cmd.ExecuteNonQuery();
                    }
                }
                // Called after the using block has closed the connection, so the second pass opens
                // a new one.
                return GetOrCreateLoginKey(true);
            }
            catch (Exception e)
            {
                // (char)160 is a non-breaking space placed before the exclamation mark. Every
                // catch in the class builds its message in this form.
                string msg = string.Format("Chyba při identifikaci uživatele{0}!", (char)160);
                // Logs the short text and the exception object with the current
                // Connection.FxUzivatel before the message is extended for the caller.
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                // When the flag is set, AddErrorMessageRow folds the original exception message
                // into the text, so the caller gets both without unwrapping InnerException.
                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }

                // The original exception is kept as InnerException. The thrown type is always
                // plain Exception, so callers cannot catch a narrower type from this method.
                throw new Exception(msg, e);
            }
        }

        /// <summary>
        /// Encrypts the login to get the row key and hashes the password with the login passed as
        /// the first argument. It then writes through the byte-array overload, which chooses
        /// between insert and update.
        /// </summary>
        internal void SaveUserPassword(string login, string password)
        {
            byte[] encrLogin = User.EncryptLogin(login);
            PwdCredencialBytes pwdCredencialBytes = UserPasswordSecurity.HashPassword(login, password);
            SaveUserPassword(encrLogin, pwdCredencialBytes);
        }

        /// <summary>
        /// Same as the previous overload, but takes an already computed salt and hash, so no
        /// hashing happens here.
        /// </summary>
        internal void SaveUserPassword(string login, PwdCredencialBytes pwdCredentialBytes)
        {
            byte[] encrLogin = User.EncryptLogin(login);
            SaveUserPassword(encrLogin, pwdCredentialBytes);
        }

        /// <summary>
        /// Keys for uziv_pwd come from EncryptLogin, while the history table uses EncryptLoginHist,
        /// so the same login has different keys in the two tables.
        /// </summary>
        internal bool ExistsUserPassword(string login)
        {
            byte[] encrLogin = User.EncryptLogin(login);
            return ExistsUserPassword(encrLogin);
        }

        /// <summary>
        /// Counts rows with this key instead of fetching one, so a key stored more than once still
        /// reports true.
        /// </summary>
        internal bool ExistsUserPassword(byte[] encryptedLogin)
        {
            try
            {
                bool ret = false;
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT COUNT(*) FROM uziv_pwd WHERE log_hash = ?", conn))
                    {
                        cmd.Parameters.Add(new OleDbParameter("log_hash", OleDbType.VarChar, 96)).Value = encryptedLogin.ToBase64NoPadding();
                        object result = cmd.ExecuteScalar();
                        if (result != null)
                        {
                            // The unboxing cast needs COUNT(*) to come back as a 32-bit integer.
                            // Any other numeric type throws InvalidCastException and ends in the
                            // catch.
                            ret = (int)result > 0;
                        }
                    }
                }
                return ret;
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při ověřování přihlašovacích údajů uživatele{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }

                throw new Exception(msg, e);
            }
        }

        /// <summary>
        /// Upsert in two steps: an existence check, then an update or an insert. Each step opens
        /// its own connection, and no transaction spans them.
        /// </summary>
        internal void SaveUserPassword(byte[] encryptedLogin, PwdCredencialBytes pwdCredentialBytes)
        {

            if (ExistsUserPassword(encryptedLogin))
            {
                UpdateUserPassword(encryptedLogin, pwdCredentialBytes);
            }
            else
            {
                InsertUserPassword(encryptedLogin, pwdCredentialBytes);
            }
        }


        /// <summary>
        /// Only derives the uziv_pwd key and delegates. It does not check whether the row already
        /// exists; SaveUserPassword is the overload that does.
        /// </summary>
        internal void InsertUserPassword(string login, PwdCredencialBytes pwdCredentialBytes)
        {
            byte[] encrLogin = User.EncryptLogin(login);
            InsertUserPassword(encrLogin, pwdCredentialBytes);
        }

        internal void InsertUserPassword(byte[] encryptedLogin, PwdCredencialBytes pwdCredentialBytes)
        {
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("INSERT INTO uziv_pwd (log_hash, log_pwd_hash) VALUES (?, ?)", conn))
                    {
                        // Writes the same salt|hash text format that GetOrCreateLoginKey and
                        // UpdateUserPassword write.
                        cmd.Parameters.Add(new OleDbParameter("log_hash", OleDbType.VarChar, 96)).Value = encryptedLogin.ToBase64NoPadding();
                        cmd.Parameters.Add(new OleDbParameter("log_pwd_hash", OleDbType.VarChar, 256)).Value = pwdCredentialBytes.Salt.ToBase64NoPadding() + "|" + pwdCredentialBytes.Hash.ToBase64NoPadding();
                        cmd.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception e)
            {
                // The message text matches the update methods, so the log does not show whether an
                // insert or an update failed.
                string msg = string.Format("Chyba při aktualizaci přihlašovacích údajů uživatele{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }

                throw new Exception(msg, e);
            }
        }


        /// <summary>
        /// String overload that derives the uziv_pwd key and delegates to the byte-array update.
        /// </summary>
        internal void UpdateUserPassword(string login, PwdCredencialBytes pwdCredentialBytes)
        {
            byte[] encrLogin = User.EncryptLogin(login);
            UpdateUserPassword(encrLogin, pwdCredentialBytes);
        }

        /// <summary>
        /// Changes only the stored credential and leaves the key as it is. A missing row is simply
        /// updated zero times, with no error.
        /// </summary>
        internal void UpdateUserPassword(byte[] encryptedLogin, PwdCredencialBytes pwdCredentialBytes)
        {
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("UPDATE uziv_pwd SET log_pwd_hash = ? WHERE log_hash = ?", conn))
                    {
                        // Values are added in placeholder order: the SET value first, the WHERE
                        // key second. Swapping the two Add calls would write the key into
                        // log_pwd_hash.
                        cmd.Parameters.Add(new OleDbParameter("log_pwd_hash", OleDbType.VarChar, 256)).Value = pwdCredentialBytes.Salt.ToBase64NoPadding() + "|" + pwdCredentialBytes.Hash.ToBase64NoPadding();
                        cmd.Parameters.Add(new OleDbParameter("log_hash", OleDbType.VarChar, 96)).Value = encryptedLogin.ToBase64NoPadding();
                        cmd.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při aktualizaci přihlašovacích údajů uživatele{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }

                throw new Exception(msg, e);
            }
        }

        /// <summary>
        /// Parses the stored text back into bytes. For an unknown login, the returned object keeps
        /// whatever Salt and Hash the PwdCredencialBytes constructor sets.
        /// </summary>
        internal PwdCredencialBytes GetStoredUserCredentials(string login)
        {
            PwdCredencialBytes retCredential = new PwdCredencialBytes();
            try
            {
                // GetStoredUserCredentialsString has its own catch, so a database failure is
                // logged there and again here, and arrives wrapped twice.
                string credData = GetStoredUserCredentialsString(login);
                if (!string.IsNullOrEmpty(credData))
                {
                    // Example: "S|H" splits into salt text S and hash text H. Text without a '|'
                    // gives one element, so indexing [1] throws and the catch wraps it. Extra
                    // separators leave the additional parts unread.
                    string[] credDataArr = credData.Split('|');
                    retCredential.Salt = credDataArr[0].FromBase64NoPadding();
                    retCredential.Hash = credDataArr[1].FromBase64NoPadding();
                }
                return retCredential;
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při čtení přihlašovacích údajů uživatele{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }

                throw new Exception(msg, e);

            }
        }

        /// <summary>
        /// Returns string.Empty both for a missing row and for a NULL column, so callers cannot
        /// tell the two apart.
        /// </summary>
        internal string GetStoredUserCredentialsString(string login)
        {
            string retStoredCredentials = string.Empty;
            try
            {
                // Key derivation happens inside the try, so a failure in EncryptLogin is reported
                // with the same read-error message.
                byte[] encrLogin = User.EncryptLogin(login);
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT log_pwd_hash FROM uziv_pwd WHERE log_hash = ?", conn))
                    {
                        cmd.Parameters.Add(new OleDbParameter("log_hash", OleDbType.VarChar, 96)).Value = encrLogin.ToBase64NoPadding();
                        object result = cmd.ExecuteScalar();
                        if (result != null)
                        {
                            retStoredCredentials = result.ToString();
                        }
                    }
                }
                return retStoredCredentials;
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při čtení přihlašovacích údajů uživatele{0}!", (char)160);

                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }

                throw new Exception(msg, e);
            }
        }

        /// <summary>
        /// History is one row per user holding every entry in a single text value, keyed by
        /// EncryptLoginHist rather than EncryptLogin.
        /// </summary>
        internal List<PwdCredencialHistBytes> GetStoredUserHistCredentials(string login)
        {
            List<PwdCredencialHistBytes> retHistCredentials = new List<PwdCredencialHistBytes>();
            try
            {
                byte[] encrLogin = User.EncryptLoginHist(login);
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT log_pwd_hist FROM uziv_pwd_hist WHERE log_hash = ?", conn))
                    {
                        cmd.Parameters.Add(new OleDbParameter("log_hash", OleDbType.VarChar, 96)).Value = encrLogin.ToBase64NoPadding();
                        object result = cmd.ExecuteScalar();
                        if (result != null)
                        {
                            // Entries are stored as Mark|Salt|Hash triples joined by '|'. Example:
                            // "M1|S1|H1|M2|S2|H2" splits into six items, and the loop, stepping by
                            // three, builds two entries.
                            string[] items = result.ToString().Split('|');
                            // The item count must be a multiple of three, or items[i + 1] or
                            // items[i + 2] throws. A NULL column becomes "" and splits into one
                            // item, which throws the same way.
                            for (int i = 0; i < items.Length; i = i + 3)
                            {
                                PwdCredencialHistBytes histData = new PwdCredencialHistBytes()
                                { Mark = items[i].FromBase64NoPadding(), Salt = items[i + 1].FromBase64NoPadding(), Hash = items[i + 2].FromBase64NoPadding() };
                                retHistCredentials.Add(histData);
                            }
                        }
                    }
                }
                // An empty list means no history row exists for this login.
                return retHistCredentials;
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při čtení historie přihlašovacích údajů uživatele{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null); if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }
                throw new Exception(msg, e);
            }
        }

        /// <summary>
        /// Null and empty lists return without touching the database, so this method never clears
        /// an existing history. The check also keeps the insert and update methods from receiving
        /// an empty list.
        /// </summary>
        internal void SaveUserHistCredentials(string login, List<PwdCredencialHistBytes> pwdCredencialHistData)
        {
            if (pwdCredencialHistData == null)
            {
                return;
            }
            if (pwdCredencialHistData.Count == 0)
            {
                return;
            }
            try
            {
                // The history key is derived once and passed to the byte-array overloads, so the
                // login is not encrypted twice.
                byte[] encrLogin = User.EncryptLoginHist(login);
                bool exists = false;
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT COUNT(*) FROM uziv_pwd_hist WHERE log_hash = ?", conn))
                    {
                        cmd.Parameters.Add(new OleDbParameter("log_hash", OleDbType.VarChar, 96)).Value = encrLogin.ToBase64NoPadding();
                        object result = cmd.ExecuteScalar();
                        if (result != null)
                        {
                            // Same unboxing rule as in ExistsUserPassword: COUNT(*) must arrive as
                            // Int32.
                            exists = (int)result > 0;
                        }
                    }
                }
                // The decision is made on its own connection. The chosen write then opens a
                // separate one.
                if (exists)
                {
                    UpdateUserHistCredentials(encrLogin, pwdCredencialHistData);
                }
                else
                {
                    InsertUserHistCredentials(encrLogin, pwdCredencialHistData);
                }
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při aktualizaci historie přihlašovacích údajů uživatele{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null); if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }
                throw new Exception(msg, e);
            }

        }


        /// <summary>
        /// String overload that derives the history key and delegates.
        /// </summary>
        internal void InsertUserHistCredentials(string login, List<PwdCredencialHistBytes> pwdCredencialHistData)
        {
            byte[] encrLogin = User.EncryptLoginHist(login);
            InsertUserHistCredentials(encrLogin, pwdCredencialHistData);
        }

        /// <summary>
        /// Writes the whole history as one new row. The caller supplies the complete list,
        /// including entries kept from before.
        /// </summary>
        internal void InsertUserHistCredentials(byte[] encryptedLogin, List<PwdCredencialHistBytes> pwdCredencialHistData)
        {
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("INSERT INTO uziv_pwd_hist (log_hash, log_pwd_hist) VALUES (?, ?)", conn))
                    {
                        string pwdHistData = string.Empty;
                        // Each entry appends its triple followed by '|', and the Substring below
                        // drops the last separator. Example: two entries give
                        // "M1|S1|H1|M2|S2|H2|", which becomes "M1|S1|H1|M2|S2|H2".
                        foreach (PwdCredencialHistBytes pwdCred in pwdCredencialHistData)
                        {
                            pwdHistData += pwdCred.Mark.ToBase64NoPadding() + "|" + pwdCred.Salt.ToBase64NoPadding() + "|" + pwdCred.Hash.ToBase64NoPadding() + "|";
                        }

                        cmd.Parameters.Add(new OleDbParameter("log_hash", OleDbType.VarChar, 96)).Value = encryptedLogin.ToBase64NoPadding();
                        // With an empty list, pwdHistData is "" and Substring(0, -1) throws
                        // ArgumentOutOfRangeException. SaveUserHistCredentials screens out empty
                        // lists before calling here. The parameter sets no length limit, unlike
                        // the 256-character credential parameter.
                        cmd.Parameters.Add(new OleDbParameter("log_pwd_hist", OleDbType.LongVarChar)).Value = pwdHistData.Substring(0, pwdHistData.Length - 1);
                        cmd.ExecuteNonQuery();
                    }
                }

            }
            catch (Exception e)
            {
                // The message is shared with the update path, just as for the credential insert.
                string msg = string.Format("Chyba při aktualizaci historie přihlašovacích údajů uživatele{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }

                throw new Exception(msg, e);
            }
        }

        /// <summary>
        /// String overload that derives the history key and delegates.
        /// </summary>
        internal void UpdateUserHistCredentials(string login, List<PwdCredencialHistBytes> pwdCredencialHistData)
        {
            byte[] encrLogin = User.EncryptLoginHist(login);
            UpdateUserHistCredentials(encrLogin, pwdCredencialHistData);
        }

        /// <summary>
        /// Replaces the whole stored history text with the given list. Entries not in the list are
        /// dropped from the row.
        /// </summary>
        internal void UpdateUserHistCredentials(byte[] encryptedLogin, List<PwdCredencialHistBytes> pwdCredencialHistData)
        {
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("UPDATE uziv_pwd_hist SET log_pwd_hist = ? WHERE log_hash = ?", conn))
                    {
                        // Builds the same triple string as InsertUserHistCredentials, so both
                        // write a format that GetStoredUserHistCredentials can read back.
                        string pwdHistData = string.Empty;
                        foreach (PwdCredencialHistBytes pwdCred in pwdCredencialHistData)
                        {
                            pwdHistData += pwdCred.Mark.ToBase64NoPadding() + "|" + pwdCred.Salt.ToBase64NoPadding() + "|" + pwdCred.Hash.ToBase64NoPadding() + "|";
                        }

                        // The SET value is added before the WHERE key to follow placeholder order.
                        // An empty list throws here for the same Substring reason as in the
                        // insert.
                        cmd.Parameters.Add(new OleDbParameter("log_pwd_hist", OleDbType.LongVarChar)).Value = pwdHistData.Substring(0, pwdHistData.Length - 1);
                        cmd.Parameters.Add(new OleDbParameter("log_hash", OleDbType.VarChar, 96)).Value = encryptedLogin.ToBase64NoPadding();
                        cmd.ExecuteNonQuery();
                    }
                }

            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při aktualizaci historie přihlašovacích údajů uživatele{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }

                throw new Exception(msg, e);
            }
        }

        /// <summary>
        /// Removes both the credential row and the history row of a login in one ReadCommitted
        /// transaction, so either both deletes commit or neither does.
        /// </summary>
        internal void DeleteUserPasswordData(string login)
        {
            // Both keys are derived before the connection opens, since the two tables store
            // different encryptions of the same login.
            byte[] encryptedLogin = User.EncryptLogin(login);
            byte[] encryptedLoginHist = User.EncryptLoginHist(login);
            OleDbTransaction trans = null;
            using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
            {
                try
                {
                    conn.Open();
                    trans = conn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);

                    // The connection is already open, so the helper neither opens nor closes it.
                    // Passing trans attaches the command to the transaction, which OLE DB requires
                    // while a local transaction is pending on the connection.
                    DeleteUzivPwdRecord(encryptedLogin, conn, trans);

                    DeleteUzivHistPwdRecord(encryptedLoginHist, conn, trans);

                    // Commit happens only after both deletes ran. Deleting a login that has no
                    // rows affects zero rows and still commits.
                    trans.Commit();
                    conn.Close();

                }
                catch (Exception e)
                {
                    // A failure inside a helper is logged twice: once there with its own message,
                    // and once here.
                    string msg = string.Format("Chyba při odstraňování přihlašovacích údajů uživatele{0}!", (char)160);
                    UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                    if (Connection.ThroughComInterfaceCalled)
                    {
                        msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                    }
                    // Rollback errors are swallowed, so the exception that started the failure is
                    // the one rethrown.
                    try
                    {
                        if (trans != null)
                        {
                            trans.Rollback();
                        }
                    }
                    catch { }

                    throw new Exception(msg, e);
                }

            }
        }

        /// <summary>
        /// Opens the connection only if the caller left it closed, and closes only a connection it
        /// opened itself. A caller's open connection and transaction therefore stay usable
        /// afterwards.
        /// </summary>
        internal void DeleteUzivPwdRecord(byte[] encryptedLogin, OleDbConnection conn, OleDbTransaction trans = null)
        {
            bool connIsOpen = conn.State == System.Data.ConnectionState.Open;
            if (!connIsOpen)
            {
                conn.Open();
            }

            using (OleDbCommand cmd = new OleDbCommand("DELETE FROM uziv_pwd WHERE log_hash = ?", conn))
            {
                try
                {
                    // The transaction is attached only when supplied. Without one, the delete
                    // commits on its own.
                    if (trans != null)
                    {
                        cmd.Transaction = trans;
                    }

                    cmd.Parameters.Add(new OleDbParameter("log_hash", OleDbType.VarChar, 96)).Value = encryptedLogin.ToBase64NoPadding();
                    cmd.ExecuteNonQuery();

                }
                catch (Exception e)
                {
                    string msg = string.Format("Chyba při odstraňování přihlašovacích údajů uživatele{0}!", (char)160);
                    UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                    if (Connection.ThroughComInterfaceCalled)
                    {
                        msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                    }

                    throw new Exception(msg, e);
                }
                finally
                {
                    // Runs on success and on failure alike.
                    if (!connIsOpen)
                    {
                        conn.Close();
                    }
                }
            }
        }

        /// <summary>
        /// Same connection-ownership rules as DeleteUzivPwdRecord, applied to the history table and
        /// its EncryptLoginHist key.
        /// </summary>
        internal void DeleteUzivHistPwdRecord(byte[] encryptedLoginHist, OleDbConnection conn, OleDbTransaction trans = null)
        {
            bool connIsOpen = conn.State == System.Data.ConnectionState.Open;
            if (!connIsOpen)
            {
                conn.Open();
            }

            using (OleDbCommand cmd = new OleDbCommand("DELETE FROM uziv_pwd_hist WHERE log_hash = ?", conn))
            {
                try
                {
                    if (trans != null)
                    {
                        cmd.Transaction = trans;
                    }

                    cmd.Parameters.Add(new OleDbParameter("log_hash", OleDbType.VarChar, 96)).Value = encryptedLoginHist.ToBase64NoPadding();
                    cmd.ExecuteNonQuery();

                }
                catch (Exception e)
                {
                    string msg = string.Format("Chyba při odstraňování historie přihlašovacích údajů uživatele{0}!", (char)160);
                    UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                    if (Connection.ThroughComInterfaceCalled)
                    {
                        msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                    }

                    throw new Exception(msg, e);
                }
                finally
                {
                    if (!connIsOpen)
                    {
                        conn.Close();
                    }
                }
            }
        }

        /// <summary>
        /// Renames a login across three tables in one transaction: the credential key, the history
        /// key and the plain login in uzivatel. Every lookup derives the key from the login, so
        /// rows left under the old key would not be found under the new name. Stored salts, hashes
        /// and history move unchanged.
        /// </summary>
        internal void RenameUserPassword(string oldLogin, string newLogin)
        {

            // All four keys are computed before the connection opens and outside the try. An
            // encryption failure therefore leaves the database untouched and is not logged by this
            // method.
            byte[] oldEncryptedLogin = User.EncryptLogin(oldLogin);
            byte[] oldEncryptedLoginHist = User.EncryptLoginHist(oldLogin);

            byte[] newEncryptedLogin = User.EncryptLogin(newLogin);
            byte[] newEncryptedLoginHist = User.EncryptLoginHist(newLogin);

            OleDbTransaction trans = null;
            using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
            {
                try
                {
                    conn.Open();
                    trans = conn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);

                    // The transaction is given to each command's constructor, as OLE DB requires
                    // for commands on a connection with a pending transaction.
                    using (OleDbCommand cmd = new OleDbCommand("UPDATE uziv_pwd SET log_hash = ? WHERE log_hash = ?",conn, trans))
                    {
                        // The new key comes first and the old key second, matching SET then WHERE.
                        cmd.Parameters.Add(new OleDbParameter("log_hash_new", OleDbType.VarChar, 96)).Value = newEncryptedLogin.ToBase64NoPadding();
                        cmd.Parameters.Add(new OleDbParameter("log_hash_old", OleDbType.VarChar, 96)).Value = oldEncryptedLogin.ToBase64NoPadding();
                        cmd.ExecuteNonQuery();
                    }

                    using (OleDbCommand cmd = new OleDbCommand("UPDATE uziv_pwd_hist SET log_hash = ? WHERE log_hash = ?", conn, trans))
                    {
                        cmd.Parameters.Add(new OleDbParameter("log_hash_new_hist", OleDbType.VarChar, 96)).Value = newEncryptedLoginHist.ToBase64NoPadding();
                        cmd.Parameters.Add(new OleDbParameter("log_hash_old_hist", OleDbType.VarChar, 96)).Value = oldEncryptedLoginHist.ToBase64NoPadding();
                        cmd.ExecuteNonQuery();
                    }

                    // login_uziv is bound as Char of length 20, the same as in CreateUser and
                    // GetUser.
                    using (OleDbCommand cmd = new OleDbCommand("UPDATE uzivatel SET login_uziv = ? WHERE login_uziv = ?", conn, trans))
                    {
                        // The uzivatel row is matched on the exact old login text, whereas GetUser
                        // compares lowercased values.
                        cmd.Parameters.Add(new OleDbParameter("login_uziv_new", OleDbType.Char, 20)).Value = newLogin;
                        cmd.Parameters.Add(new OleDbParameter("login_uziv_old", OleDbType.Char, 20)).Value = oldLogin;
                        cmd.ExecuteNonQuery();
                    }

                    // Nothing is written unless all three updates succeed. Updates that match no
                    // rows still commit.
                    trans.Commit();
                    conn.Close();

                }
                catch (Exception e)
                {
                    // Here rollback is tried before logging, the reverse order of
                    // DeleteUserPasswordData. In both, a failing rollback is ignored.
                    try
                    {
                        if (trans != null)
                        {
                            trans.Rollback();
                        }
                    }
                    catch { }

                    string msg = string.Format("Chyba při aktualizaci přihlašovacích údajů uživatele{0}!", (char)160);
                    UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                    if (Connection.ThroughComInterfaceCalled)
                    {
                        msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                    }

                    throw new Exception(msg, e);
                }
            }
        }


        /// <summary>
        /// Načte všechny uživatele
        /// </summary>
        /// <remarks>Parametry se načtou nezávisle</remarks>
        /// <returns></returns>
        internal List<User> GetUsers()
        {
            // Loads every user, then their extended parameters one by one. Each
            // ApendExtendedParamsToUser call opens a second connection while this reader is still
            // open. It may also insert default parameters for users that have none.
            List<User> usrList = new List<User>();
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT id_uziv, login_uziv, typ_uziv, popis_uziv FROM uzivatel", conn))
                    {
                        OleDbDataReader dr = cmd.ExecuteReader();
                        while (dr.Read())
                        {
                            User tempUser = new User();
                            // The unboxing cast needs id_uziv to be read as Int32.
                            tempUser.IdUziv = (int)dr[0];
                            // Trimmed because login_uziv is written as fixed-length Char, so
                            // values can come back padded with spaces.
                            tempUser.LoginUziv = Convert.ToString(dr[1]).Trim();
                            // Convert.ToInt16 accepts any numeric provider type. A value outside
                            // the Int16 range throws OverflowException.
                            tempUser.TypUziv = Convert.ToInt16(dr[2]);
                            tempUser.PopisUziv = Convert.ToString(dr[3]).Trim();
                            // Adds the uziv_pwd_tmr fields and creates default ones when they are
                            // missing, so reading users can write to the database.
                            tempUser = ApendExtendedParamsToUser(tempUser);

                            usrList.Add(tempUser);
                        }
                        dr.Close();
                        dr.Dispose();
                    }
                }
            }
            catch (Exception e)
            {
                // One message covers both the user read and failures in the extended-parameter
                // step, which also logs its own message.
                string msg = string.Format("Chyba při čtení záznamů uživatelů z databáze{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null); if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }
                throw new Exception(msg, e);
            }
            return usrList;
        }

        /// <summary>
        /// Načte usera z databáze a naplní jeho parametry, pokud je nalezen.
        /// </summary>
        /// <param name="login"></param>
        /// <returns></returns>
        internal User GetUser(string login)
        {
            // Returns null when no row matches. The comparison lowercases both the column and the
            // argument, so "Admin" finds "admin".
            User usr = null;
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT id_uziv, login_uziv, typ_uziv, popis_uziv FROM uzivatel WHERE LOWER(login_uziv) = ?", conn))
                    {
                        // A null login makes ToLower throw inside the try, and the catch wraps it.
                        cmd.Parameters.Add(new OleDbParameter("login_uziv", OleDbType.Char, 20)).Value = login.ToLower();
                        OleDbDataReader dr = cmd.ExecuteReader();
                        // When several logins differ only in case, the loop keeps the last
                        // matching row.
                        while (dr.Read())
                        {
                            usr = new User();
                            usr.IdUziv = (int)dr[0];
                            usr.LoginUziv = Convert.ToString(dr[1]).Trim();
                            usr.TypUziv = Convert.ToInt16(dr[2]);
                            usr.PopisUziv = Convert.ToString(dr[3]).Trim();
                        }
                        dr.Close();
                        dr.Dispose();
                    }
                }
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při čtení záznamů uživatelů z databáze{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);
                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }
                throw new Exception(msg, e);
            }

            // Called after the connection has closed. A null user passes straight through and
            // stays null.
            usr = ApendExtendedParamsToUser(usr);

            return usr;
        }

        /// <summary>
        /// Same as the login overload, but matches the exact id. If several rows came back, the
        /// last one would win.
        /// </summary>
        internal User GetUser(int idLogin)
        {
            User usr = null;
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT id_uziv, login_uziv, typ_uziv, popis_uziv FROM uzivatel WHERE id_uziv = ?", conn))
                    {
                        cmd.Parameters.Add(new OleDbParameter("id_uziv", OleDbType.Integer)).Value = idLogin;
                        OleDbDataReader dr = cmd.ExecuteReader();
                        while (dr.Read())
                        {
                            usr = new User();
                            usr.IdUziv = (int)dr[0];
                            usr.LoginUziv = Convert.ToString(dr[1]).Trim();
                            usr.TypUziv = Convert.ToInt16(dr[2]);
                            usr.PopisUziv = Convert.ToString(dr[3]).Trim();
                        }
                        dr.Close();
                        dr.Dispose();
                    }
                }
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při čtení záznamů uživatelů z databáze{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);
                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }
                throw new Exception(msg, e);
            }

            usr = ApendExtendedParamsToUser(usr);

            return usr;
        }

        /// <summary>
        /// Returns the organisation person id and name stored for a user, or two empty strings when
        /// there is no row.
        /// </summary>
        internal (string IdUzivOsobaOrs, string NazevUzivOsobaOrs) GetUser_UzivOsobaOrs(int idLogin)
        {
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT uid_osoba_org, nazev_osoba_org FROM uzivatel_osoba_ors WHERE id_uziv = ?", conn))
                    {
                        cmd.Parameters.Add(new OleDbParameter("id_uziv", OleDbType.Integer)).Value = idLogin;
                        OleDbDataReader dr = cmd.ExecuteReader();
                        // Returns from inside the loop on the first row, so only the first match
                        // is used. The using blocks end the command and connection on that path.
                        while (dr.Read())
                        {
                            return (Convert.ToString(dr[0]).Trim(), Convert.ToString(dr[1]).Trim());
                        }
                        dr.Close();
                        dr.Dispose();
                    }
                }

                // Reached only when the reader had no rows.
                return (string.Empty, string.Empty);
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při čtení záznamů o uživateli z databáze{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);
                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }
                throw new Exception(msg, e);
            }
        }

        /// <summary>
        /// Fills the password-state fields of a user from uziv_pwd_tmr, creating the default row
        /// first when it is missing. It returns the same object it was given.
        /// </summary>
        internal User ApendExtendedParamsToUser(User user)
        {
            if (user == null)
            {
                return null;
            }

            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT id_uziv, use_time_limited_pwd, email, temp_pwd_activated, pwd_expir_time, totp, totp_algorithm, attempt_counter, last_attempt, locked_to FROM uziv_pwd_tmr WHERE id_uziv = ?", conn))
                    {
                        cmd.Parameters.Add(new OleDbParameter("id_uziv", OleDbType.Integer)).Value = user.IdUziv;
                        OleDbDataReader dr = cmd.ExecuteReader();

                        // With no row yet, the settings are reloaded and a default row is inserted
                        // on a separate connection. The method then calls itself so the new row is
                        // read back. That recursion runs while this reader and connection are
                        // still open.
                        if (!dr.HasRows)
                        {
                            ReadUzivPwdTmrSettings();
                            InsertDefaultUserExtendedParams(user.IdUziv);
                            return ApendExtendedParamsToUser(user);
                        }

                        while (dr.Read())
                        {
                            // Only "A", in any case, means true. "N", empty or anything else means
                            // false.
                            user.UseTimeLimitedPwd = (Convert.ToString(dr[1]).ToUpper() == "A");
                            // The default row stores a single space as email, which Trim turns
                            // into an empty string.
                            user.Email = Convert.ToString(dr[2]).Trim();
                            // Letters map to states: A to TempPwdActivated, R to Reseted, E to
                            // ErrorFlag, and N or anything else to Default.
                            // SetUserExtendedParamsByChangePassword writes these same letters.
                            string passwordState = (Convert.ToString(dr[3]).ToUpper()).Trim();
                            switch (passwordState)
                            {
                                case "A":
                                    user.PasswordState = UserPasswordSecurity.UserPasswordStateEnum.TempPwdActivated;
                                    break;
                                case "R":
                                    user.PasswordState = UserPasswordSecurity.UserPasswordStateEnum.Reseted;
                                    break;
                                case "E":
                                    user.PasswordState = UserPasswordSecurity.UserPasswordStateEnum.ErrorFlag;
                                    break;
                                default:
                                    user.PasswordState = UserPasswordSecurity.UserPasswordStateEnum.Default;
                                    break;

                            }
                            // pwd_expir_time must not be NULL, because Convert.ToDateTime throws
                            // on DBNull and the catch then wraps it.
                            user.PwdExpirTime = Convert.ToDateTime(dr[4]);
                            // This is the sentinel date that InsertDefaultUserExtendedParams
                            // writes for no expiry, and it is turned into null here. The
                            // comparison is exact, so the same day with a time part stays a real
                            // date.
                            if (user.PwdExpirTime == new DateTime(9999, 12, 31))
                            {
                                user.PwdExpirTime = null;
                            }
                            // Columns five to nine may be NULL; the default row writes NULL into
                            // all of them. Each NULL becomes an empty string, zero or null.
                            if (dr[5] is DBNull)
                            {
                                user.Totp = string.Empty;
                            }
                            else
                            {
                                user.Totp = Convert.ToString(dr[5]);
                            }
                            if (dr[6] is DBNull)
                            {
                                user.TotpAlgorithm = string.Empty;
                            }
                            else
                            {
                                user.TotpAlgorithm = Convert.ToString(dr[6]);
                            }
                            if (dr[7] is DBNull)
                            {
                                user.AttemptCounter = 0;
                            }
                            else
                            {
                                // attempt_counter is written as SmallInt, and Convert.ToInt32
                                // widens it.
                                user.AttemptCounter = Convert.ToInt32(dr[7]);
                            }
                            if (dr[8] is DBNull)
                            {
                                user.LastAttempt = null;
                            }
                            else
                            {
                                user.LastAttempt = Convert.ToDateTime(dr[8]);
                            }
                            if (dr[9] is DBNull)
                            {
                                user.LockedTo = null;
                            }
                            else
                            {
                                user.LockedTo = Convert.ToDateTime(dr[9]);
                            }
                        }
                        dr.Close();
                        dr.Dispose();
                    }
                }
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při čtení parametrů uživatelů z databáze{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);
                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }
                throw new Exception(msg, e);
            }

            // The object is changed in place, so the caller's own reference already shows the new
            // values.
            return user;
        }

        /// <summary>
        /// Creates a uzivatel row and its default uziv_pwd_tmr row in one transaction, using the
        /// next free id. No password record is created here.
        /// </summary>
        internal void CreateUser(string login, int typUziv)
        {
            // typ_uziv accepts only 0 or 1. Example: 5 is stored as 0.
            if (typUziv != 0 && typUziv != 1)
            {
                typUziv = 0; // pojistka je pokud by zadali nesmysl tak bude concern
            }


            // Loaded before the transaction so that the default row's use_time_limited_pwd follows
            // the USE_TIME_LIMITED_PWD setting.
            ReadUzivPwdTmrSettings();

            OleDbTransaction trans = null;

            using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
            {
                try
                {
                    conn.Open();
                    trans = conn.BeginTransaction(System.Data.IsolationLevel.ReadCommitted);

                    int nextUserId = 0;
                    // The new id is MAX plus one, read inside the same ReadCommitted transaction
                    // that inserts it. An empty table returns DBNull, which gives 1.
                    using (OleDbCommand getNextID = new OleDbCommand("SELECT MAX(id_uziv) FROM uzivatel", conn, trans))
                    {
                        object nextId = getNextID.ExecuteScalar();
                        if (nextId != null && !(nextId is DBNull))
                        {
                            // The unboxing cast needs MAX(id_uziv) as Int32.
                            nextUserId = (int)nextId;
                        }
                    }
                    nextUserId++;

                    using (OleDbCommand cmd = new OleDbCommand("INSERT INTO uzivatel (id_uziv, login_uziv, typ_uziv, popis_uziv) VALUES (?, ?, ?, ?)", conn, trans))
                    {
                        cmd.Parameters.Add(new OleDbParameter("id_uziv", OleDbType.Integer)).Value = nextUserId;
                        cmd.Parameters.Add(new OleDbParameter("login_uziv", OleDbType.Char, 20)).Value = login;
                        cmd.Parameters.Add(new OleDbParameter("typ_uziv", OleDbType.SmallInt)).Value = typUziv;
                        // popis_uziv starts as an empty string, bound as Char of length 70.
                        cmd.Parameters.Add(new OleDbParameter("popis_uziv", OleDbType.Char, 70)).Value = string.Empty;

                        cmd.ExecuteNonQuery();
                    }

                    // doplněno ještě vložení uživatele do uziv_pwd_tmr tabulky i kromě atributu emailu
                    InsertDefaultUserExtendedParams(nextUserId, trans);

                    // Both rows commit together. If the default-row insert fails, that method has
                    // already rolled the transaction back. The rollback attempted below then fails
                    // and is ignored.
                    trans.Commit();
                    conn.Close();
                }
                catch (Exception e)
                {
                    string msg = string.Format("Chyba při ukládání hodnot uživatele{0}!", (char)160);

                    if (Connection.ThroughComInterfaceCalled)
                    {
                        msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                    }

                    // The log text includes the login, while the thrown message does not.
                    UdalostFenixList.ZapisUdalostFenixTrace("Chyba při ukládání hodnot uživatele (" + login + "):", e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);
                    try
                    {
                        if (trans != null)
                        {
                            trans.Rollback();
                        }
                    }
                    catch { }

                    throw new Exception(msg, e);
                }
                // Reached only on success, since the catch always throws. It records an
                // informational event naming the new login.
                UdalostFenixList.ZapisUdalostFenix("Založení nového uživatele do číselníku (" + login + ").", Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.Informace, null, null);
            }


        }

        /// <summary>
        /// Inserts the default uziv_pwd_tmr row for a user. With a transaction, the command runs on
        /// the transaction's connection, so the row commits or rolls back together with the
        /// caller's work.
        /// </summary>
        internal void InsertDefaultUserExtendedParams(int idUziv, OleDbTransaction trans = null)
        {
            bool useTimeLimitedPwd = false;
            // Falls back to false when ReadUzivPwdTmrSettings has not run yet.
            // ApendExtendedParamsToUser and CreateUser call it first.
            if (uzivPwdTmrSettings != null)
            {
                useTimeLimitedPwd = uzivPwdTmrSettings.UseTimeLimitedPwdSetting;
            }
            using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
            {
                try
                {
                    conn.Open();
                    // The statement has ten placeholders, and exactly ten parameters follow in
                    // column order.
                    using (OleDbCommand cmd = new OleDbCommand($"INSERT INTO uziv_pwd_tmr (id_uziv, use_time_limited_pwd, email, temp_pwd_activated, pwd_expir_time, totp, totp_algorithm, attempt_counter, last_attempt, locked_to) VALUES(?,?,?,?,?,?,?,?,?,?)", trans != null && trans.Connection != null ? trans.Connection : conn))
                    {
                        if (trans != null)
                        {
                            cmd.Transaction = trans;
                        }

                        cmd.Parameters.Add(new OleDbParameter("id_uziv", OleDbType.Integer)).Value = idUziv;
                        cmd.Parameters.Add(new OleDbParameter("use_time_limited_pwd", OleDbType.Char, 1)).Value = useTimeLimitedPwd ? "A" : "N"; // useTimeLimitedPwd
                        // A single space rather than an empty string or NULL. Readers trim it back
                        // to empty.
                        cmd.Parameters.Add(new OleDbParameter("email", OleDbType.VarChar, 50)).Value = " "; // empty email coz of SWL1-3019
                        cmd.Parameters.Add(new OleDbParameter("temp_pwd_activated", OleDbType.Char, 1)).Value = "N"; // tempPwdActivated
                        // Sentinel for no expiry, which ApendExtendedParamsToUser maps back to
                        // null.
                        cmd.Parameters.Add(new OleDbParameter("pwd_expir_time", OleDbType.Date)).Value = new DateTime(9999, 12, 31); // expirTime
                        // The last five columns start as NULL, which readers turn into empty TOTP
                        // fields, zero attempts and no lock.
                        cmd.Parameters.Add(new OleDbParameter("totp", OleDbType.VarChar, 256)).Value = DBNull.Value;
                        cmd.Parameters.Add(new OleDbParameter("totp_algorithm", OleDbType.VarChar, 12)).Value = DBNull.Value;
                        cmd.Parameters.Add(new OleDbParameter("attempt_counter", OleDbType.SmallInt)).Value = DBNull.Value;
                        cmd.Parameters.Add(new OleDbParameter("last_attempt", OleDbType.Date)).Value = DBNull.Value;
                        cmd.Parameters.Add(new OleDbParameter("locked_to", OleDbType.Date)).Value = DBNull.Value;


                        cmd.ExecuteNonQuery();
                    }
                }
                catch (Exception e)
                {
                    string msg = string.Format("Chyba při ukládání rozšířených parametrů uživatele{0}!", (char)160);

                    if (Connection.ThroughComInterfaceCalled)
                    {
                        msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                    }

                    UdalostFenixList.ZapisUdalostFenixTrace(string.Format("Chyba při ukládání rozšířených parametrů uživatele ({0}):", idUziv), e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);
                    // On failure, a supplied transaction is rolled back here. The caller's whole
                    // transaction is lost, not just this insert.
                    try
                    {
                        if (trans != null)
                        {
                            trans.Rollback();
                        }
                    }
                    catch { }

                    throw new Exception(msg, e);
                }

            }
        }

        /// <summary>
        /// Rewrites the password-state fields of one user after a password change. It sets the
        /// state letter, an expiry computed from that letter and the settings, and optionally the
        /// attempt fields. The lock is always cleared.
        /// </summary>
        internal void SetUserExtendedParamsByChangePassword(string login, char tempPwdActivated = 'N', bool AttemptReset = true)
        {
            // Volá se pouze při změně hesla uživatele jestliže se nejednlo o první heslo a systém není v režimu pokusů
            // A(ktivováno)
            // E(rror)
            // R(eseted)
            // N(eaktivováno)
            bool useTimeLimitedPwd = false;
            int tempPwdLifeTime = 15;
            int limitedPwdLifetime = 90;
            DateTime expirTime = new DateTime(9999, 12, 31);
            // Settings are loaded only when none are cached, so a cached object from an earlier
            // call is reused even if the database values changed since.
            if (uzivPwdTmrSettings == null)
            {
                ReadUzivPwdTmrSettings();
            }
            // The cache is non-null at this point, because ReadUzivPwdTmrSettings assigns it
            // before querying and any failure throws out of this method.
            useTimeLimitedPwd = uzivPwdTmrSettings.UseTimeLimitedPwdSetting;
            tempPwdLifeTime = uzivPwdTmrSettings.TempPwdLifetimeSetting;
            limitedPwdLifetime = uzivPwdTmrSettings.LimitedPwdLifetimeSetting;
            // Upper- and lower-case letters are treated alike, and the letter is normalised to the
            // one stored.
            switch (tempPwdActivated)
            {
                case 'A':
                case 'a':
                    tempPwdActivated = 'A';
                    // Example: with TEMP_PWD_LIFETIME 15, a change at 10:00:00 expires at
                    // 10:15:10. The ten seconds are added on top of the lifetime.
                    expirTime = DateTime.Now.AddMinutes(tempPwdLifeTime).AddSeconds(10);
                    break;
                // 'I' is stored as 'A' but always uses a fixed 15 minutes plus 10 seconds. It also
                // forces use_time_limited_pwd on, whatever the settings say.
                case 'i':
                case 'I':
                    tempPwdActivated = 'A';
                    expirTime = DateTime.Now.AddMinutes(15).AddSeconds(10); // pro account unlock se použije 15 minut + 10 vteřin
                    useTimeLimitedPwd = true; // pokud je při nastavení heslo u aktivace měněno tak se v DCOM for BP project používá UnlockAccount kde je ale tato hodnota napevno nastavena na FALSE tak musí být doplněna tak aby při jejím odemccení se zmíněné heslo nemuselo mít omezenou platnost
                    break;

                // 'E' and 'R' keep the no-expiry sentinel.
                case 'E':
                case 'e':
                    tempPwdActivated = 'E';
                    break;

                case 'R':
                case 'r':
                    tempPwdActivated = 'R';
                    break;
                default:
                    tempPwdActivated = 'N';
                    // Counted from the start of today, not from now. Example: with
                    // LIMITED_PWD_LIFETIME 90, a change at any hour expires at the start of the
                    // day 90 days ahead. Without time-limited passwords, the sentinel is written.
                    expirTime = useTimeLimitedPwd ? DateTime.Today.AddDays(limitedPwdLifetime) : new DateTime(9999, 12, 31);
                    break;
            }
            int idUziv = 0;
            using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
            {
                try
                {
                    conn.Open();
                    // The id lookup compares the exact login text, unlike GetUser, which
                    // lowercases. A missing user leaves idUziv at 0, and the update then targets
                    // id_uziv = 0.
                    string query = $"SELECT id_uziv FROM fenix.uzivatel WHERE login_uziv = ?";
                    using (OleDbCommand cmd = new OleDbCommand(query, conn))
                    {
                        cmd.Parameters.Add(new OleDbParameter("login_uziv", OleDbType.VarChar, 20)).Value = login;

                        object result = cmd.ExecuteScalar();

                        if (result != null)
                        {
                            // Convert.ToInt32 accepts whatever numeric type the provider returns.
                            // A NULL id would throw here.
                            idUziv = Convert.ToInt32(result);
                        }
                    }

                    // The statement is built from pieces so the two attempt columns appear only
                    // when AttemptReset is true. Example: with a reset the text has six
                    // placeholders, without one it has four.
                    query = $"UPDATE uziv_pwd_tmr SET use_time_limited_pwd=?,temp_pwd_activated =?,pwd_expir_time=?";
                    if (AttemptReset)
                    {
                        query += ",attempt_counter=?,last_attempt=?";
                    }
                    query += ",locked_to=NULL WHERE id_uziv=?";

                    using (OleDbCommand cmd = new OleDbCommand(query, conn))
                    {

                        // Parameters follow the placeholder order. The conditional adds mirror the
                        // conditional SQL text, which keeps the positions aligned.
                        cmd.Parameters.Add(new OleDbParameter("@use_time_limited_pwd", OleDbType.Char, 1)).Value = useTimeLimitedPwd ? "A" : "N"; // useTimeLimitedPwd
                        cmd.Parameters.Add(new OleDbParameter("@temp_pwd_activated", OleDbType.Char, 1)).Value = tempPwdActivated; // tempPwdActivated
                        cmd.Parameters.Add(new OleDbParameter("@pwd_expir_time", OleDbType.Date)).Value = expirTime; // expirTime
                        if (AttemptReset)
                        {
                            // Resetting writes NULL, which ApendExtendedParamsToUser reads back as
                            // zero attempts and no last attempt.
                            cmd.Parameters.Add(new OleDbParameter("@attempt_counter", OleDbType.SmallInt)).Value = DBNull.Value;
                            cmd.Parameters.Add(new OleDbParameter("@last_attempt", OleDbType.Date)).Value = DBNull.Value;
                        }
                        cmd.Parameters.Add(new OleDbParameter("@id_uziv", OleDbType.Integer)).Value = idUziv;

                        cmd.ExecuteNonQuery();
                    }
                }
                catch (Exception e)
                {
                    string msg = string.Format("Chyba při ukládání rozšířených parametrů uživatele{0}!", (char)160);

                    if (Connection.ThroughComInterfaceCalled)
                    {
                        msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                    }

                    // The logged id is 0 if the failure happened before or during the id lookup.
                    // No transaction is used, so nothing is rolled back.
                    UdalostFenixList.ZapisUdalostFenixTrace(string.Format("Chyba při ukládání rozšířených parametrů uživatele ({0}):", idUziv), e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);


                    throw new Exception(msg, e);
                }

            }

        }

        /// <summary>
        /// Resets the cache to built-in defaults, then overrides each value that has a row in
        /// sau_uziv_nast. Settings without a row keep their default.
        /// </summary>
        internal void ReadUzivPwdTmrSettings()
        {
            // Assigned before the query, so even when the read fails, the cache holds a new object
            // with defaults plus any values already read.
            _uzivPwdTmrSettings = new UzivPwdTmrSettings();
            _uzivPwdTmrSettings.LimitedPwdLifetimeSetting = 90;
            _uzivPwdTmrSettings.TempPwdLifetimeSetting = 15;
            _uzivPwdTmrSettings.UseTempPwdSetting = false;
            _uzivPwdTmrSettings.UseMFA = false;
            _uzivPwdTmrSettings.UseTimeLimitedPwdSetting = false;
            _uzivPwdTmrSettings.PwdPolicyLevelSetting = 0;
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT hodnota_polozky, nazev_polozky FROM sau_uziv_nast WHERE nazev_polozky IN('LIMITED_PWD_LIFETIME', 'TEMP_PWD_LIFETIME', 'USE_TEMP_PWD', 'USE_TIME_LIMITED_PWD', 'PWD_POLICY_LEVEL', 'USE_MFA')", conn))
                    {
                        OleDbDataReader dr = cmd.ExecuteReader();
                        while (dr.Read())
                        {
                            // Names are trimmed and uppercased before matching. If a name appears
                            // in several rows, the last one read wins.
                            switch (dr[1].ToString().Trim().ToUpper())
                            {
                                case "LIMITED_PWD_LIFETIME":
                                    int limtime;
                                    // TryParse sets the out value to 0 on failure, so the default
                                    // is restored explicitly. Example: "abc" gives 90 and "30"
                                    // gives 30. Negative numbers pass through unchanged.
                                    if (!int.TryParse(dr[0].ToString().Trim(), out limtime))
                                    {
                                        limtime = 90;
                                    }
                                    _uzivPwdTmrSettings.LimitedPwdLifetimeSetting = limtime;
                                    break;
                                case "TEMP_PWD_LIFETIME":
                                    int temptime;
                                    // Same fallback pattern: unparsable text gives 15 minutes.
                                    if (!int.TryParse(dr[0].ToString().Trim(), out temptime))
                                    {
                                        temptime = 15;
                                    }
                                    _uzivPwdTmrSettings.TempPwdLifetimeSetting = temptime;
                                    break;

                                case "USE_TEMP_PWD":
                                    // Only "A", after trimming and uppercasing, enables the
                                    // option.
                                    _uzivPwdTmrSettings.UseTempPwdSetting = dr[0].ToString().Trim().ToUpper() == "A";
                                    break;

                                case "USE_TIME_LIMITED_PWD":
                                    _uzivPwdTmrSettings.UseTimeLimitedPwdSetting = dr[0].ToString().Trim().ToUpper() == "A";
                                    break;
                                case "PWD_POLICY_LEVEL":
                                    int polLevel;
                                    // Unparsable text gives level 0.
                                    if (!int.TryParse(dr[0].ToString().Trim(), out polLevel))
                                    {
                                        polLevel = 0;
                                    }
                                    _uzivPwdTmrSettings.PwdPolicyLevelSetting = polLevel;
                                    break;
                                case "USE_MFA":
                                    _uzivPwdTmrSettings.UseMFA = dr[0].ToString().Trim().ToUpper() == "A";
                                    break;
                            }
                        }

                        dr.Close();
                        dr.Dispose();
                    }
                }
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba načítání parametrů pro práci s hesly uživatelů{0}!", (char)160);

                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }
                throw new Exception(msg, e);
            }

        }

        /// <summary>
        /// Lists every stored uziv_pwd key decoded from base64 to bytes, each marked with the
        /// Uzivatel flag.
        /// </summary>
        internal List<UserPasswordSecurity.UsrLoginHashInfo> GetUsedLoginHashes()
        {
            List<UserPasswordSecurity.UsrLoginHashInfo> usedLoginHashBytes = new List<UserPasswordSecurity.UsrLoginHashInfo>();
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT log_hash FROM uziv_pwd", conn))
                    {
                        OleDbDataReader dr = cmd.ExecuteReader();
                        while (dr.Read())
                        {
                            UserPasswordSecurity.UsrLoginHashInfo uLHash = new UserPasswordSecurity.UsrLoginHashInfo();
                            uLHash.Hash = Convert.ToString(dr[0]).FromBase64NoPadding();
                            uLHash.Flag = UserPasswordSecurity.UsrLoginHashInfo.UsrLoginHashInfData2Flag.Uzivatel;
                            usedLoginHashBytes.Add(uLHash);

                        }
                        dr.Close();
                        dr.Dispose();
                    }
                }
                return usedLoginHashBytes;
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při čtení přihlašovacích údajů uživatele{0}!", (char)160);

                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }

                throw new Exception(msg, e);
            }

        }

        /// <summary>
        /// Same as GetUsedLoginHashes but for the history table. Its entries carry the same
        /// Uzivatel flag, so callers cannot tell the source from the flag.
        /// </summary>
        internal List<UserPasswordSecurity.UsrLoginHashInfo> GetUsedLoginHistHashes()
        {
            List<UserPasswordSecurity.UsrLoginHashInfo> usedLoginHashBytes = new List<UserPasswordSecurity.UsrLoginHashInfo>();
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT log_hash FROM uziv_pwd_hist", conn))
                    {
                        OleDbDataReader dr = cmd.ExecuteReader();
                        while (dr.Read())
                        {
                            UserPasswordSecurity.UsrLoginHashInfo uLHash = new UserPasswordSecurity.UsrLoginHashInfo();
                            uLHash.Hash = Convert.ToString(dr[0]).FromBase64NoPadding();
                            uLHash.Flag = UserPasswordSecurity.UsrLoginHashInfo.UsrLoginHashInfData2Flag.Uzivatel;
                            usedLoginHashBytes.Add(uLHash);

                        }
                        dr.Close();
                        dr.Dispose();
                    }
                }
                return usedLoginHashBytes;
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při čtení přihlašovacích údajů uživatele{0}!", (char)160);

                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }

                throw new Exception(msg, e);
            }

        }

        /// <summary>
        /// Reads the minimum length and strength for administrator and common passwords from
        /// PWD_POLICY_SETTINGS. Built-in values apply when the setting row is missing.
        /// </summary>
        internal UserPasswordSecurity.UsrPwdSettings ReadUserPasswordSettings()
        {
            UserPasswordSecurity.UsrPwdSettings retUsrPwdSettings = new UserPasswordSecurity.UsrPwdSettings();
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT hodnota_polozky FROM sau_uziv_nast WHERE nazev_polozky = ?", conn))
                    {
                        cmd.Parameters.Add(new OleDbParameter("nazev_polozky", OleDbType.VarChar, 120)).Value = "PWD_POLICY_SETTINGS";
                        object val = cmd.ExecuteScalar();
                        if (val != null)
                        {
                            // The value holds entries separated by '|', each in the form
                            // "role;length;strength". Example: "A;17;2|U;12;1" gives admin length
                            // 17 Strong and common length 12 Medium.
                            foreach (string item in val.ToString().Split('|'))
                            {
                                string[] pwPR = item.Split(';');
                                // Strength starts at VeryWeak. It stays there when fewer than
                                // three fields are given or the number is above 3.
                                UserPasswordSecurity.PasswordStrength pwdStrength = UserPasswordSecurity.PasswordStrength.VeryWeak;
                                if (pwPR.Length >= 3)
                                {
                                    // int.Parse throws on non-numeric text, and the catch wraps
                                    // it. There is no fallback here, unlike in
                                    // ReadUzivPwdTmrSettings.
                                    int pwdValue = int.Parse(pwPR[2]);
                                    // Mapping: 0 or less is VeryWeak, 1 is Medium, 2 is Strong and
                                    // 3 is VeryStrong. Any other value keeps VeryWeak.
                                    if (pwdValue <= 0)
                                    {
                                        pwdStrength = UserPasswordSecurity.PasswordStrength.VeryWeak;
                                    }
                                    else if (pwdValue == 1)
                                    {
                                        pwdStrength = UserPasswordSecurity.PasswordStrength.Medium;
                                    }
                                    else if (pwdValue == 2)
                                    {
                                        pwdStrength = UserPasswordSecurity.PasswordStrength.Strong;
                                    }
                                    else if (pwdValue == 3)
                                    {
                                        pwdStrength = UserPasswordSecurity.PasswordStrength.VeryStrong;
                                    }
                                }
                                // Role letters A and U are matched case-insensitively, and other
                                // letters are ignored. A later entry for the same role replaces an
                                // earlier one. An A or U entry needs at least two fields, or
                                // pwPR[1] throws.
                                if (pwPR[0].ToUpper().Trim() == "A")
                                {
                                    retUsrPwdSettings.adminPwdParams = new UserPasswordSecurity.UsrPwdParams();
                                    retUsrPwdSettings.adminPwdParams.MinLength = int.Parse(pwPR[1]);
                                    retUsrPwdSettings.adminPwdParams.MinStrength = pwdStrength; ;
                                }
                                else if (pwPR[0].ToUpper().Trim() == "U")
                                {
                                    retUsrPwdSettings.commonPwdParams = new UserPasswordSecurity.UsrPwdParams();
                                    retUsrPwdSettings.commonPwdParams.MinLength = int.Parse(pwPR[1]);
                                    retUsrPwdSettings.commonPwdParams.MinStrength = pwdStrength;
                                }

                            }
                        }
                        else
                        {
                            // This fallback is used only when no PWD_POLICY_SETTINGS row exists. A
                            // row whose value lacks an A or U entry instead leaves that role's
                            // parameters unassigned.
                            retUsrPwdSettings.adminPwdParams = new UserPasswordSecurity.UsrPwdParams();
                            retUsrPwdSettings.adminPwdParams.MinLength = 17;
                            retUsrPwdSettings.adminPwdParams.MinStrength = UserPasswordSecurity.PasswordStrength.Strong;
                            retUsrPwdSettings.commonPwdParams = new UserPasswordSecurity.UsrPwdParams();
                            retUsrPwdSettings.commonPwdParams.MinLength = 12;
                            retUsrPwdSettings.commonPwdParams.MinStrength = UserPasswordSecurity.PasswordStrength.Medium;
                        }
                    }
                }
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při čtení parametrů hesla uživatele{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null); if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }
                throw new Exception(msg, e);
            }
            return retUsrPwdSettings;
        }

        /// <summary>
        /// Reads how many past passwords PWD_HIST_COUNT keeps, defaulting to 12.
        /// </summary>
        internal int GetPwdHistCount()
        {
            int PWD_HIST_COUNT = 12;
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT hodnota_polozky FROM sau_uziv_nast WHERE nazev_polozky = ?", conn))
                    {
                        cmd.Parameters.Add(new OleDbParameter("nazev_polozky", OleDbType.VarChar, 120)).Value = "PWD_HIST_COUNT";
                        object val = cmd.ExecuteScalar();
                        if (val != null)
                        {
                            // TryParse writes 0 on failure, which is why 12 is set again. A
                            // missing row also leaves 12. Any parsed number, including 0 or a
                            // negative, is returned as is.
                            if (!int.TryParse(val.ToString(), out PWD_HIST_COUNT))
                            {
                                PWD_HIST_COUNT = 12;
                            }
                        }
                    }
                }
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při čtení parametrů hesla uživatele{0}!", (char)160);
                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null); if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }
                throw new Exception(msg, e);
            }
            return PWD_HIST_COUNT;
        }

        /// <summary>
        /// Reads DomainName only from the row with id_login 0. A missing row returns an empty
        /// string.
        /// </summary>
        internal string GetSettingDomainNameSAU()
        {
            string domainNameSAU = string.Empty;
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    using (OleDbCommand cmd = new OleDbCommand("SELECT hodnota_polozky FROM sau_uziv_nast WHERE id_login = 0 AND nazev_polozky = ?", conn))
                    {
                        cmd.Parameters.Add(new OleDbParameter("nazev_polozky", OleDbType.VarChar, 120)).Value = "DomainName";

                        object result = cmd.ExecuteScalar();
                        if (result != null)
                        {
                            domainNameSAU = result.ToString();
                        }
                    }
                }
                return domainNameSAU;
            }
            catch (Exception e)
            {
                string msg = string.Format("Chyba při čtení parametrů pro přihlášení uživatele{0}!", (char)160);

                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }

                throw new Exception(msg, e);
            }

        }

        /// <summary>
        /// Obecná metoda pro získání dalšího ID v tabulce.
        /// </summary>
        /// <param name="tblName"></param>
        /// <param name="clmnName"></param>
        /// <param name="conn"></param>
        /// <param name="trans"></param>
        /// <returns></returns>
        public static int GetNextID(string tblName, string clmnName, OleDbConnection conn, OleDbTransaction trans = null)
        {
            // Returns MAX of the column plus one, or 1 when the table is empty or the column holds
            // only NULL. Example: a MAX of 41 gives 42. It uses the caller's connection and opens
            // or closes it only when it was closed.
            int nextID = -1;


            bool connIsOpen = conn.State == System.Data.ConnectionState.Open;
            if (!connIsOpen)
            {
                conn.Open();
            }

            // Table and column names are concatenated into the SQL text because they cannot be
            // bound as parameters. The command is created here, but nothing runs until both names
            // pass IsSafeIdentifier below.
            using (OleDbCommand getNextID = new OleDbCommand(@"SELECT MAX(" + clmnName + ") FROM " + tblName, conn))
            {
                try
                {
                    // The check sits inside the try, so a rejected name is logged and rethrown
                    // wrapped, like a database error.
                    if (!IsSafeIdentifier(tblName) || !IsSafeIdentifier(clmnName))
                    {
                        throw new ArgumentException("Neplatný název tabulky nebo sloupce.");
                    }

                    if (trans != null)
                    {
                        // Needed when the connection has a pending transaction, and it makes the
                        // MAX read inside that transaction.
                        getNextID.Transaction = trans;
                    }

                    object nextId = getNextID.ExecuteScalar();
                    // MAX over no rows, or over only NULL values, comes back as DBNull.
                    if (nextId is DBNull)
                    {
                        nextID = 1;
                    }
                    else
                    {
                        // Parsing the text form works for any integer column type that prints
                        // without a fraction or group separators. Example: 41 gives 42.
                        nextID = int.Parse(nextId.ToString()) + 1;
                    }
                }
                catch (Exception e)
                {
                    string msg = @"Chyba zjištění <" + clmnName + "> v tabulce <" + tblName + ">";
                    // Failures for sau_logfenix are not written to the event log, so looking up
                    // the next id of the log table does not itself write a log entry.
                    if (tblName != "sau_logfenix")
                    {
                        UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);
                    }
                    if (Connection.ThroughComInterfaceCalled)
                    {
                        msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                    }
                    throw new Exception(msg, e);
                }
                finally
                {
                    // Closes only a connection this method opened, on success and on failure.
                    if (!connIsOpen)
                    {
                        conn.Close();
                    }
                }
            }
            return nextID;
        }

        /// <summary>
        /// Null and empty names fail before the regex. Otherwise it accepts a letter or underscore
        /// followed by letters, digits, underscores and dots. Examples: "uzivatel" and
        /// "fenix.uzivatel" pass, while "1tbl", "a b" and "tbl;x" fail.
        /// </summary>
        private static bool IsSafeIdentifier(string name)
        {
            return !string.IsNullOrEmpty(name) && Regex.IsMatch(name, @"^[A-Za-z_][A-Za-z0-9_.]*$");
        }

        /// <summary>
        /// Pokud je DB prázdná bez testovacích dat, tak tato metoda vrací true
        /// </summary>
        /// <returns></returns>
        internal bool IsRawEmptyDatabase()
        {

            // Checks six tables in turn and returns false at the first sign of data. It returns
            // true only when every check passes.
            try
            {
                using (OleDbConnection conn = new OleDbConnection(Connection.ConnectionString))
                {
                    conn.Open();
                    int val = 0;
                    string query = string.Empty;

                    // majitel, uzivatel, uziv_pwd_tmr and sau_license_record must all have zero
                    // rows.
                    query = "SELECT COUNT(*) FROM majitel";
                    using (OleDbCommand cmd = new OleDbCommand(query, conn))
                    {
                        object result = cmd.ExecuteScalar();
                        if (result != null)
                        {
                            // Each count uses the same Int32 unboxing as ExistsUserPassword.
                            val = (int)result;
                            if (val > 0)
                            {
                                return false;
                            }
                        }
                    }

                    query = "SELECT COUNT(*) FROM uzivatel";
                    using (OleDbCommand cmd = new OleDbCommand(query, conn))
                    {
                        object result = cmd.ExecuteScalar();
                        if (result != null)
                        {
                            val = (int)result;
                            if (val > 0)
                            {
                                return false;
                            }
                        }
                    }

                    query = "SELECT COUNT(*) FROM uziv_pwd_tmr";
                    using (OleDbCommand cmd = new OleDbCommand(query, conn))
                    {
                        object result = cmd.ExecuteScalar();
                        if (result != null)
                        {
                            val = (int)result;
                            if (val > 0)
                            {
                                return false;
                            }
                        }
                    }

                    query = "SELECT COUNT(*) FROM sau_license_record";
                    using (OleDbCommand cmd = new OleDbCommand(query, conn))
                    {
                        object result = cmd.ExecuteScalar();
                        if (result != null)
                        {
                            val = (int)result;
                            if (val > 0)
                            {
                                return false;
                            }
                        }
                    }

                    // A single row in sau_verzedb still counts as empty. Only two or more rows
                    // count as data.
                    query = "SELECT COUNT(*) FROM sau_verzedb";
                    using (OleDbCommand cmd = new OleDbCommand(query, conn))
                    {
                        object result = cmd.ExecuteScalar();
                        if (result != null)
                        {
                            val = (int)result;
                            if (val > 1)
                            {
                                return false;
                            }
                        }
                    }

                    // Only log rows whose trimmed popis equals 'Konec aplikace' count. Other log
                    // entries do not make the database non-empty.
                    query = "SELECT COUNT(*) FROM sau_logfenix WHERE LTRIM(RTRIM(popis)) = 'Konec aplikace'";
                    using (OleDbCommand cmd = new OleDbCommand(query, conn))
                    {
                        object result = cmd.ExecuteScalar();
                        if (result != null)
                        {
                            val = (int)result;
                            if (val > 0)
                            {
                                return false;
                            }
                        }
                    }
                    // Early returns skip this line, but the using block still closes the
                    // connection.
                    conn.Close();
                }
                return true;
            }
            catch (Exception e)
            {
                // The message reuses the credential-verification text, so failures here read like
                // login checks in the log.
                string msg = string.Format("Chyba při ověřování přihlašovacích údajů uživatele{0}!", (char)160);

                UdalostFenixList.ZapisUdalostFenixTrace(msg, e, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba, null, null);

                if (Connection.ThroughComInterfaceCalled)
                {
                    msg = InternalTools.AddErrorMessageRow(e.Message, msg);
                }

                throw new Exception(msg, e);
            }
        }

    }
}

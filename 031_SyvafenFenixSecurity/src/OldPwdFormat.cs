/*
 * Reads logins and passwords kept in the logpwd table in a packed, XOR-encoded form, and looks
 * them up, deletes them or prunes them by login. Each row holds a login length and ten 16-bit
 * login words, then a password length and eight password words; every word carries two characters,
 * high byte first, and the unpacked text goes through Sifruj with the same key to give plain text.
 * GetOldUserPwd and DeleteOldUserPwd decode every row and compare its login with the given one.
 * RemoveOrphanedPasswords matches decoded logins against the users returned by Data.GetUsers and
 * calls DeleteOldUserPwd for each entry left flagged 3.
 */
using System;
using System.Collections.Generic;
using System.Data.OleDb;

namespace Syvafen.Fenix.Security
{
    /// <summary>
    ///Class OldPwdFormat
    /// </summary>
    public class OldPwdFormat
    {
        #region Public methods

        /// <summary>
        /// Metoda je určena k výhledání uživatelského hesla ve starém formátu
        /// </summary>
        /// <param name="login">Login uživatele</param>
        ///<returns>Heslo uživatele ve starém formátu</returns>
        internal static string GetOldUserPwd(string login)
        {
            string password = string.Empty;
            string pwd = string.Empty;

            // d counts the characters still to unpack, while p and j point at the current login
            // word and password word.
            int d, j, p;
            // Index 0 stays unused, so indexes 1 to 19 line up with result columns 1 to 19: 1 to
            // 10 are the login words, 11 is the password length and 12 to 19 are the password
            // words.
            int[] rowValues = new int[20];

            const string sqlUzi = "SELECT loglen,log12,log34,log56,log78,log9a,logbc,logde,logfg,loghi,logjk,pwdlen,pwd12,pwd34,pwd56,pwd78,pwd9a,pwdbc,pwdde,pwdfg FROM logpwd";

            using (OleDbConnection connection = new OleDbConnection(Connection.ConnectionString))
            {
                connection.Open();
                try
                {
                    using (OleDbCommand oCmd = new OleDbCommand(sqlUzi, connection))
                    {
                        OleDbDataReader rdr = oCmd.ExecuteReader();
                        // Every row is decoded and compared, and the loop does not stop at a
                        // match, so if several rows decode to the same trimmed login, the last one
                        // read sets the returned password.
                        while (rdr.Read())
                        {
                            // Each column is cast straight to Int16, so a NULL or a column of
                            // another type throws, and the catch below turns that into an empty
                            // result.
                            d = (Int16)rdr[0];
                            for (int z = 1; z <= 19; z++)
                            {
                                rowValues[z] = (Int16)rdr[z];
                            }

                            // Ziskani OldLogin
                            p = 1;
                            pwd = string.Empty;
                            // Unpacks d characters, two per word: the word 0x4142 yields code 0x41
                            // and then code 0x42. With an odd length such as 3, the break after
                            // the high byte of the second word leaves that word's low byte unread.
                            while (d > 0)
                            {
                                pwd = pwd + System.Convert.ToChar(((rowValues[p] & 0xFF00) / 0x100)).ToString();
                                d--;
                                if (d <= 0)
                                    break;
                                pwd = pwd + System.Convert.ToChar(((rowValues[p] & 0xFF))).ToString();
                                d--;
                                p++;
                            }

                            // Sifruj only XORs with the key, so the same call that encodes also
                            // decodes.
                            pwd = Sifruj(pwd, "heslo");

                            // Both sides are trimmed, so trailing spaces on either login do not
                            // affect the match; a null login throws here, and the catch returns an
                            // empty string.
                            if (pwd.Trim() == login.Trim())
                            {
                                pwd = string.Empty;
                                // ziskani passwd
                                d = rowValues[11];
                                // Password words start at index 12, right after the length word at
                                // 11; there are only eight of them, so a length above 16 indexes
                                // past the array and the catch returns an empty string.
                                j = 12;
                                while (d > 0)
                                {
                                    pwd = pwd + System.Convert.ToChar(((rowValues[j] & 0xFF00) / 0x100)).ToString();
                                    d--;
                                    if (d <= 0)
                                        break;
                                    pwd = pwd + System.Convert.ToChar(((rowValues[j] & 0xFF))).ToString();
                                    d--;
                                    j++;
                                }

                                pwd = Sifruj(pwd, "heslo");
                                password = pwd;
                            }
                        }
                        // Stays empty when no row's login matches.
                        return password;
                    }
                }
                catch
                {
                    return string.Empty;
                }
            }
        }

        /// <summary>
        /// Metoda je určena k odstranění starého hesla užovatele
        /// </summary>
        /// <param name="login">Login uživatele</param>
        internal static void DeleteOldUserPwd(string login)
        {
            int[] rowValues = new int[20];

            try
            {
                using (OleDbConnection connection = new OleDbConnection(Connection.ConnectionString))
                {
                    connection.Open();
                    using (OleDbCommand oCmd = new OleDbCommand("SELECT loglen,log12,log34,log56,log78,log9a,logbc,logde,logfg,loghi,logjk,pwdlen,pwd12,pwd34,pwd56,pwd78,pwd9a,pwdbc,pwdde,pwdfg FROM logpwd", connection))
                    {
                        using (OleDbDataReader r = oCmd.ExecuteReader())
                        {
                            while (r.Read())
                            {
                                int d = (Int16)r[0];
                                for (int z = 1; z <= 19; z++)
                                {
                                    rowValues[z] = (Int16)r[z];
                                }

                                // Ziskani OldLogin
                                int p = 1;
                                string pwd = string.Empty;
                                while (d > 0)
                                {
                                    pwd = pwd + System.Convert.ToChar(((rowValues[p] & 0xFF00) / 0x100)).ToString();
                                    d--;
                                    if (d <= 0)
                                        break;
                                    pwd = pwd + System.Convert.ToChar(((rowValues[p] & 0xFF))).ToString();
                                    d--;
                                    p++;
                                }

                                pwd = Sifruj(pwd, "heslo");

                                // A login ending in a space must match the decoded login exactly,
                                // so padded and unpadded variants can be deleted separately; any
                                // other login is compared in trimmed form.
                                if (login.EndsWith(" ") ? pwd == login : pwd.Trim() == login.Trim())
                                {
                                    // The row is found by its ten encoded login words only, not by
                                    // the length or password columns, so every row with those same
                                    // words is removed.
                                    using (OleDbCommand myCommand = new OleDbCommand("DELETE FROM logpwd WHERE log12=? AND log34=? AND log56=? AND log78=? AND log9a=? AND logbc=? AND logde=? AND logfg=? AND loghi=? AND logjk=?", connection))
                                    {
                                        myCommand.Parameters.Add(new OleDbParameter("log12", OleDbType.SmallInt)).Value = rowValues[1];
                                        myCommand.Parameters.Add(new OleDbParameter("log34", OleDbType.SmallInt)).Value = rowValues[2];
                                        myCommand.Parameters.Add(new OleDbParameter("log56", OleDbType.SmallInt)).Value = rowValues[3];
                                        myCommand.Parameters.Add(new OleDbParameter("log78", OleDbType.SmallInt)).Value = rowValues[4];
                                        myCommand.Parameters.Add(new OleDbParameter("log9a", OleDbType.SmallInt)).Value = rowValues[5];
                                        myCommand.Parameters.Add(new OleDbParameter("logbc", OleDbType.SmallInt)).Value = rowValues[6];
                                        myCommand.Parameters.Add(new OleDbParameter("logde", OleDbType.SmallInt)).Value = rowValues[7];
                                        myCommand.Parameters.Add(new OleDbParameter("logfg", OleDbType.SmallInt)).Value = rowValues[8];
                                        myCommand.Parameters.Add(new OleDbParameter("loghi", OleDbType.SmallInt)).Value = rowValues[9];
                                        myCommand.Parameters.Add(new OleDbParameter("logjk", OleDbType.SmallInt)).Value = rowValues[10];

                                        myCommand.ExecuteNonQuery();
                                        // Stops after the first matching row, so each call issues
                                        // at most one DELETE.
                                        break;
                                    }
                                }
                            }
                        }
                    }
                }
            }
            catch (Exception ex)
            {
                // Failures here, including a null login, reach the caller as a wrapped exception;
                // for COM calls the inner message is added as an extra row.
                string strMsg = $@"Chyba při pokusu o vymazání hesla ve starém formátu{'\u00a0'}!";
                if (Connection.ThroughComInterfaceCalled)
                {
                    strMsg = InternalTools.AddErrorMessageRow(ex.Message, strMsg);
                }
                throw new Exception(strMsg, ex);
            }
        }

        /// <summary>
        /// Metoda je určena k odstranění osiřelých hesel ve starém formátu
        /// </summary>
        internal static void RemoveOrphanedPasswords()
        {
            int[] rowValues = new int[20];
            string pwd;

            // The user list also serves as a work list: existing users may get Flag 1, and each
            // decoded row that is unmatched or padded with a trailing space is added as a new
            // entry.
            Data dt = new Data();
            List<User> list = dt.GetUsers();

            using (OleDbConnection connection = new OleDbConnection(Connection.ConnectionString))
            {
                connection.Open();
                try
                {
                    using (OleDbCommand oCmd = new OleDbCommand("SELECT loglen,log12,log34,log56,log78,log9a,logbc,logde,logfg,loghi,logjk,pwdlen,pwd12,pwd34,pwd56,pwd78,pwd9a,pwdbc,pwdde,pwdfg FROM logpwd", connection))
                    {
                        OleDbDataReader r = oCmd.ExecuteReader();
                        while (r.Read())
                        {
                            int d = (Int16)r[0];
                            for (int z = 1; z <= 19; z++)
                            {
                                rowValues[z] = (Int16)r[z];
                            }

                            // Ziskani OldLogin
                            int p = 1;
                            pwd = string.Empty;
                            while (d > 0)
                            {
                                pwd += System.Convert.ToChar(((rowValues[p] & 0xFF00) / 0x100)).ToString();
                                d--;
                                if (d <= 0)
                                {
                                    break;
                                }

                                pwd += System.Convert.ToChar(((rowValues[p] & 0xFF))).ToString();
                                d--;
                                p++;
                            }

                            pwd = Sifruj(pwd, "heslo");

                            // Flag 1 keeps a row, Flag 2 marks a decoded login with a trailing
                            // space whose trimmed form matches a listed login, and Flag 3 marks a
                            // row to delete.
                            int index = list.FindIndex(u => u.LoginUziv.Trim() == pwd.Trim());
                            // No user has this trimmed login, so the row counts as orphaned and is
                            // queued for deletion.
                            if (index < 0)
                            {
                                User user = new User { LoginUziv = pwd, Flag = 3 };
                                list.Add(user);
                            }
                            else if (pwd.EndsWith(" "))
                            {
                                User user = new User { LoginUziv = pwd, Flag = 2 };
                                list.Add(user);
                            }
                            else
                            {
                                // An unpadded decoded login that matches a user marks that user as
                                // still having a row.
                                list[index].Flag = 1;
                            }
                        }
                    }

                    // Resolves the padded entries once all rows are read: a padded login is kept
                    // only if no entry with the same trimmed login holds Flag 1. For example, with
                    // user abc and rows for abc and for abc with a trailing space, the unpadded
                    // row sets Flag 1, so the padded entry becomes 3 and is deleted.
                    foreach (User user in list)
                    {
                        if (user.Flag == 2)
                        {
                            if (list.FindIndex(u => u.LoginUziv.Trim() == user.LoginUziv.Trim() && u.Flag == 1) < 0)
                            {
                                user.Flag = 1;
                            }
                            else
                            {
                                user.Flag = 3;
                            }
                        }
                    }

                    // Each Flag 3 entry is deleted through DeleteOldUserPwd on its own connection;
                    // a padded login still ends in a space there, so only the exactly matching
                    // padded row is removed.
                    foreach (User user in list)
                    {
                        if (user.Flag == 3)
                        {
                            DeleteOldUserPwd(user.LoginUziv);
                        }
                    }
                }
                catch (Exception ex)
                {
                    string strMsg = $@"Chyba při odstraňování osiřelých hesel ve starém formátu{'\u00a0'}!";
                    if (Connection.ThroughComInterfaceCalled)
                    {
                        strMsg = InternalTools.AddErrorMessageRow(ex.Message, strMsg);
                    }
                    throw new Exception(strMsg, ex);
                }
            }
        }

        #endregion Public methods

        #region Private methods

        /// <summary>
        /// Metoda je sloužit k získání hesla uživatelem ve starém formátu
        /// </summary>
        /// <param name="vstup">Řetězec vstupu</param>
        /// <param name="klic">Klíč pro generování</param>
        /// <returns>Výsledek</returns>
        private static string Sifruj(string vstup, string klic)
        {
            int l, k;
            string pwd = string.Empty;

            l = klic.Length;
            for (int i = 0; i < vstup.Length; i++)
            {
                // The term i + 1 % l parses as i + (1 % l); for the five-character key passed here
                // that is at least 1, so the subtracted term is zero and the key position is i %
                // l. For example, input character 7 uses key character 2.
                k = (Int16)System.Convert.ToChar(klic.Substring(i % l - l * System.Convert.ToInt16((i + 1 % l) == 0), 1));
                // Each character code is XORed with the key character's code, so applying the same
                // key twice returns the original input.
                pwd += System.Convert.ToChar(((Int16)(System.Convert.ToChar(vstup.Substring(i, 1))) ^ k)).ToString();
            }

            return pwd;
        }

        #endregion Private methods
    }
}

/*
 * Holds two separate ways of encoding text. An instance wraps AES: Crypt turns a string into
 * UTF-16 bytes, encrypts them with the key and IV set by init and returns Base64, and Decrypt
 * reverses those steps. The static members work on the logpwd table, where a login and its
 * password are each XORed with a repeating key by Sifruj, packed two characters per integer by
 * CryptToArray, and stored as a length column plus one column per pair. GetHesloUzivatele reads
 * every row back and unpacks it to find a login's password. SavePwd packs a login and a new
 * password, then inserts a row or updates the matching one.
 */
using System;
using System.Linq;
using System.Security.Cryptography;
using System.Text;

using System.Data;
using System.Data.OleDb;

using Syvafen.Core.Data;
namespace Syvafen.Core.Data {
    public sealed class Crypto {

        public const int CRYPT_LOGIN_LEN = 10;
        public const int CRYPT_PASSWORD_LEN = 9;

        /// <summary>
        /// One provider serves every Crypt and Decrypt call on this object. Each call creates a
        /// fresh encryptor or decryptor from the same Key and IV, so a given input always encrypts
        /// to the same output.
        /// </summary>
        private AesCryptoServiceProvider _crypt = new AesCryptoServiceProvider();

        /// <summary>
		/// Creates a new instance of <see cref="Crypto"/>
		/// </summary>
		public Crypto()
        {
			// Padding, key size, Key and IV must be in place before the first Crypt or Decrypt,
			// since both read the provider's current settings.
			this.init();
		}

		/// <summary>
		/// Zakoduje message 
		/// </summary>
		/// <param name="stringToCrypt"></param>
		/// <returns></returns>
		public string Crypt(string stringToCrypt) {
			string cripted = null;

			// A null input returns null rather than throwing.
			if (stringToCrypt != null) {
				// UTF8Encoding.Unicode is the inherited Encoding.Unicode, so text is encoded as
				// UTF-16 little-endian, two bytes per character. For example, "ab" becomes 4
				// bytes, PKCS7 pads them to one 16-byte block, and Base64 gives 24 characters.
				byte[] stringAsBytes = UTF8Encoding.Unicode.GetBytes(stringToCrypt);
				cripted = Convert.ToBase64String(_crypt.CreateEncryptor().TransformFinalBlock(stringAsBytes, 0, stringAsBytes.Length));				
			}
			return cripted;
		}

		/// <summary>
		/// Odkoduje message
		/// </summary>
		/// <param name="stringToDecrypt"></param>
		/// <returns></returns>
		public string Decrypt(string stringToDecrypt) {
			string decripted = null;
			if (stringToDecrypt != null) {
				// The input must be Base64 of whole AES blocks produced with the same key and IV.
				// Otherwise FromBase64String or TransformFinalBlock throws, and nothing here
				// catches it.
				byte[] stringAsBytes = Convert.FromBase64String(stringToDecrypt);
				byte[] bytesStr = _crypt.CreateDecryptor().TransformFinalBlock(stringAsBytes, 0, stringAsBytes.Length );
				decripted = UTF8Encoding.Unicode.GetString(bytesStr);
			}
			return decripted;
		}


        // inicializace kryptovacího algoritmu 
        private void init()
        {
            // Setting KeySize resets the provider's key, so the explicit Key assigned next is the
            // one actually used.
            _crypt.Padding = PaddingMode.PKCS7;
            _crypt.KeySize = 128;
            _crypt.Key = new byte[] { 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00 };
            _crypt.IV = new byte[] { 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00 };

        }


        public static string GetHesloUzivatele(string login)
        {
            string hesloStr = string.Empty;
            string s_hesloDekEsc;
            int i_delkaZaheslovani, i_pointer;
            // Slot 0 is never used. Slots 1 to 19 mirror reader columns 1 to 19: slots 1–10 hold
            // the login pairs, slot 11 holds pwdlen and slots 12–19 hold the password pairs.
            int[] ria_hesloVcetneDelkyEsc = new int[20];
            DataConnector DAConnector = null;

            // The whole table is read with no filter, because logins are stored encoded and can
            // only be compared after each row is decoded.
            string s_sql = "SELECT loglen,log12,log34,log56,log78,log9a,logbc,logde,logfg,loghi,logjk,pwdlen,pwd12,pwd34,pwd56,pwd78,pwd9a,pwdbc,pwdde,pwdfg FROM logpwd";

            try
            {
                // If GetInstance returns null, the next line throws and the catch turns that into
                // an empty result.
                DAConnector = DataConnector.GetInstance(SQLConfig.enUloziste.FENIX);
                OleDbCommand cmd = DAConnector.GetNewCommand();
                cmd.CommandText = s_sql;
                // The connection is opened on the shared connector's Database. The finally block
                // closes it through CloseDatabase, which also discards that Database object.
                DAConnector.Database.Connection.Open();

                OleDbDataReader rdr = cmd.ExecuteReader();

                while (rdr.Read())
                {
                    // Every column is unboxed as short, so the provider has to deliver Int16
                    // values; any other type throws and the lookup returns empty.
                    i_delkaZaheslovani = (short)rdr[0];
                    for (int i = 1; i <= 19; i++)
                    {
                        ria_hesloVcetneDelkyEsc[i] = (short)rdr[i];
                    }

                    i_pointer = 1;
                    s_hesloDekEsc = string.Empty;
                    // Each integer carries two characters, the first in its high byte and the
                    // second in its low byte. The length counts characters, so an odd length stops
                    // after the high byte of the last integer. Example: length 3 with 0x4142 and
                    // 0x4300 yields 'A', 'B', 'C'.
                    while (i_delkaZaheslovani > 0)
                    {
                        s_hesloDekEsc += Convert.ToChar((ria_hesloVcetneDelkyEsc[i_pointer] & 0xFF00) / 256).ToString();
                        i_delkaZaheslovani--;
                        if (i_delkaZaheslovani <= 0)
                        {
                            break;
                        }
                        s_hesloDekEsc += Convert.ToChar((ria_hesloVcetneDelkyEsc[i_pointer] & 0x00FF)).ToString();
                        i_delkaZaheslovani--;
                        i_pointer++;
                    }

                    // XOR with the same key is its own inverse, so running Sifruj over the stored
                    // characters recovers the plain login.
                    s_hesloDekEsc = Sifruj(s_hesloDekEsc, "heslo");

                    // The comparison ignores surrounding spaces but is case-sensitive. The loop
                    // keeps reading after a match, so if several rows decode to the same login,
                    // the last one wins.
                    if (s_hesloDekEsc.Trim() == login.Trim())
                    {
                        s_hesloDekEsc = string.Empty;
                        // The password is unpacked the same way, with its length taken from slot
                        // 11 and its pairs read from slot 12 onward.
                        i_delkaZaheslovani = ria_hesloVcetneDelkyEsc[11];
                        i_pointer = 12;
                        while (i_delkaZaheslovani > 0)
                        {
                            s_hesloDekEsc += Convert.ToChar((ria_hesloVcetneDelkyEsc[i_pointer] & 0xFF00) / 256).ToString();
                            i_delkaZaheslovani = i_delkaZaheslovani - 1;
                            if (i_delkaZaheslovani <= 0)
                            {
                                break;
                            }
                            s_hesloDekEsc += Convert.ToChar((ria_hesloVcetneDelkyEsc[i_pointer] & 0x00FF)).ToString();
                            i_delkaZaheslovani = i_delkaZaheslovani - 1;
                            i_pointer = i_pointer + 1;
                        }

                        s_hesloDekEsc = Sifruj(s_hesloDekEsc, "heslo");

                        hesloStr = s_hesloDekEsc;
                    }
                }
                return hesloStr;
            }
            catch
            {
                // Any failure, including a connection error, yields the same empty string as an
                // unknown login.
                return string.Empty;
            }
            finally
            {
                if (DAConnector != null)
                {
                    DAConnector.CloseDatabase();
                }
            }

        }

        /// <summary>
        /// Šifruje XOR šifrou vstup na základě klíče.
        /// </summary>
        /// <param name="vstup">Text pro šifrování.</param>
        /// <param name="klic">Heslo pro šifrování.</param>
        /// <returns>Zašifrovaný text</returns>
        private static string Sifruj(string vstup, string klic)
        {
            int delkaKlice, klicNextChar;
            string _result = string.Empty;
            delkaKlice = klic.Length;

            for (int i = 0; i < vstup.Length; i++)
            {
                // Because 1 % delkaKlice binds first, for a key longer than one character the
                // subtracted term is zero for every i. The index therefore reduces to i %
                // delkaKlice; with the five-character key used in this class, character 7 uses key
                // index 2.
                klicNextChar = Convert.ToChar(klic.Substring(((i % delkaKlice) - (delkaKlice * Convert.ToInt16(i + 1 % delkaKlice == 0))), 1));
                // Each character is XORed with its key character; for example 'a' (0x61) XOR 'h'
                // (0x68) gives 0x09. Characters keep all 16 bits here, and only CryptToArray later
                // keeps the low byte.
                _result += Convert.ToChar(Convert.ToChar(vstup.Substring(i, 1)) ^ klicNextChar).ToString();

            }
            return _result;
        }

        /// <summary>
        /// The caller's array needs at least 1 + ceil(length / 2) elements: slot 0 receives the
        /// character count and pairs start at slot 1. SavePwd's arrays of 11 and 10 therefore fit
        /// up to 20 login and 18 password characters.
        /// </summary>
        public static void CryptToArray(string vs_text, int[] ria_crypted)
        {
            vs_text = Sifruj(vs_text, "heslo");

            int index1 = 0; // aktuální index v řetěze vs_text
            int index2 = 1; // aktuální index v poli ria_crypted

            ria_crypted[0] = vs_text.Length;

            while (index1 < ria_crypted[0])
            {
                string s_text = vs_text.Substring(index1, 1);

                // Only the low byte of each XORed character is kept, so characters above U+00FF
                // lose their high byte. The first character of a pair is multiplied by 256 into
                // the high byte.
                ria_crypted[index2] = (((short)Convert.ToChar(s_text) & 0xFF) * 256);
                index1++;
                // For an odd length, the last integer keeps a zero low byte. For example, "ABC"
                // before XOR would pack to 0x4142 and 0x4300.
                if (index1 >= ria_crypted[0])
                {
                    break;
                }
                s_text = vs_text.Substring(index1, 1);
                ria_crypted[index2] = ria_crypted[index2] + ((short)Convert.ToChar(s_text) & 0xFF);
                index1++;
                index2++;
            }
        }

        public static bool SavePwd(string login, string newPwd)
        {
            int[] ria_passwordCodedByLoginDekodLog = new int[11];
            int[] ria_passwordCoded = new int[10];


            // These two calls sit outside the try, so a failure here propagates unwrapped and the
            // finally block does not run.
            DataConnector DAConnector = DataConnector.GetInstance(Syvafen.Core.Data.SQLConfig.enUloziste.FENIX);
            OleDbCommand cmd = DAConnector.GetNewCommand();

            try
            {
                CryptToArray(login, ria_passwordCodedByLoginDekodLog);

                StringBuilder s_sql = new StringBuilder();

                s_sql.Append("SELECT pwdlen, pwd12, pwd34, pwd56, pwd78, pwd9a, pwdbc, pwdde, pwdfg ");
                s_sql.Append("FROM logpwd ");
                // The existing row is found by an exact match on length and all ten login pairs.
                // Slots beyond the login's length stay 0 in the freshly created array, so they
                // match rows packed the same way.
                s_sql.Append("WHERE loglen = " + login.Length.ToString());

                for (int i = 1; i <= 10; i = i + 1)
                {

                    s_sql.Append(" AND ");
                    s_sql.Append(" log");

                    // The loop index selects the column suffix, so pair i is compared with the
                    // i-th log column.
                    switch (i)
                    {
                        case 1: s_sql.Append("12"); break;
                        case 2: s_sql.Append("34"); break;
                        case 3: s_sql.Append("56"); break;
                        case 4: s_sql.Append("78"); break;
                        case 5: s_sql.Append("9a"); break;
                        case 6: s_sql.Append("bc"); break;
                        case 7: s_sql.Append("de"); break;
                        case 8: s_sql.Append("fg"); break;
                        case 9: s_sql.Append("hi"); break;
                        case 10: s_sql.Append("jk"); break;
                    }

                    s_sql.Append("=" + ria_passwordCodedByLoginDekodLog[i].ToString());
                }


                cmd.CommandText = s_sql.ToString();
                // GetScalar yields null when ExecuteScalar returns null, which is taken to mean
                // there is no stored row for this login. The returned pwdlen value itself is used
                // only as a found flag.
                int? id = DAConnector.GetScalar(cmd);

                CryptToArray(newPwd, ria_passwordCoded);

                s_sql.Clear();

                // záznam neexistuje -> vkládej 
                if (!id.HasValue)
                {

                    // Values follow the column list: login length, ten login pairs, password
                    // length, then password pairs 1 to 8.
                    s_sql.Append("INSERT INTO logpwd (loglen, log12, log34, log56, log78, log9a, logbc, logde, logfg, loghi, logjk");
                    s_sql.Append(",pwdlen, pwd12, pwd34, pwd56, pwd78, pwd9a, pwdbc, pwdde, pwdfg) ");

                    s_sql.Append(" VALUES (" + login.Length.ToString());

                    for (int i = 1; i <= 10; i++)
                    {
                        s_sql.Append(", " + ria_passwordCodedByLoginDekodLog[i].ToString().Trim());
                    }
                    s_sql.Append(", " + newPwd.Length.ToString());
                    for (int i = 1; i <= 8; i++)
                    {
                        s_sql.Append(", " + ria_passwordCoded[i].ToString().Trim());
                    }
                    s_sql.Append(")");

                }
                // jestliže existuje záznam -> update
                else
                {
                    // Only the password columns change. The WHERE clause repeats the lookup's
                    // conditions so that the same row is targeted.
                    s_sql.Append("UPDATE logpwd SET");
                    s_sql.Append(" pwdlen = " + newPwd.Length.ToString());
                    s_sql.Append(", pwd12 = " + ria_passwordCoded[1].ToString().Trim());
                    s_sql.Append(", pwd34 = " + ria_passwordCoded[2].ToString().Trim());
                    s_sql.Append(", pwd56 = " + ria_passwordCoded[3].ToString().Trim());
                    s_sql.Append(", pwd78 = " + ria_passwordCoded[4].ToString().Trim());
                    s_sql.Append(", pwd9a = " + ria_passwordCoded[5].ToString().Trim());
                    s_sql.Append(", pwdbc = " + ria_passwordCoded[6].ToString().Trim());
                    s_sql.Append(", pwdde = " + ria_passwordCoded[7].ToString().Trim());
                    s_sql.Append(", pwdfg = " + ria_passwordCoded[8].ToString().Trim());

                    s_sql.Append(" WHERE ");
                    s_sql.Append(" loglen = " + login.Length.ToString());
                    s_sql.Append(" AND log12 = " + ria_passwordCodedByLoginDekodLog[1].ToString().Trim());
                    s_sql.Append(" AND log34 = " + ria_passwordCodedByLoginDekodLog[2].ToString().Trim());
                    s_sql.Append(" AND log56 = " + ria_passwordCodedByLoginDekodLog[3].ToString().Trim());
                    s_sql.Append(" AND log78 = " + ria_passwordCodedByLoginDekodLog[4].ToString().Trim());
                    s_sql.Append(" AND log9a = " + ria_passwordCodedByLoginDekodLog[5].ToString().Trim());
                    s_sql.Append(" AND logbc = " + ria_passwordCodedByLoginDekodLog[6].ToString().Trim());
                    s_sql.Append(" AND logde = " + ria_passwordCodedByLoginDekodLog[7].ToString().Trim());
                    s_sql.Append(" AND logfg = " + ria_passwordCodedByLoginDekodLog[8].ToString().Trim());
                    s_sql.Append(" AND loghi = " + ria_passwordCodedByLoginDekodLog[9].ToString().Trim());
                    s_sql.Append(" AND logjk = " + ria_passwordCodedByLoginDekodLog[10].ToString().Trim());
                }

                cmd.CommandText = s_sql.ToString();
                DAConnector.ExecuteNonQuery(cmd);
                return true;
            }
            catch (Exception ex)
            {
                // Every failure is rethrown wrapped, with the cause kept as the inner exception.
                throw new Exception("Chyba při ukládání hesla", ex);
            }
            finally
            {
                DAConnector.CloseDatabase();
            }

        }
    }
}

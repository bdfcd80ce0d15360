using System;
using Microsoft.Win32;
using System.Data;
using System.Runtime.Remoting.Messaging;
using System.Data.SqlClient;
using System.Text;
using System.Security.Cryptography;
using System.Collections.Generic;

namespace Syvafen.Fenix.Security 
{
    /// <summary>
    /// The purpose of this class is to administer users.
    /// </summary>
    internal class User
    {
        /// <summary>
        /// Plain login name of the hidden settings account; only its HMAC results below are meant
        /// to reach database queries.
        /// </summary>
        internal const string SettingLoginUserName = "¤setting¤";

        private int id_uziv;
        private string login_uziv = string.Empty;
        private int typ_uziv;
        private string popis_uziv = string.Empty;
        private int flag;
        private bool useTimeLimitedPwd;
        private string email = string.Empty;
        private string totp = string.Empty;
        private string totpAlgorithm = string.Empty;
        private UserPasswordSecurity.UserPasswordStateEnum passwordState;
        private DateTime? pwdExpirTime;
        private int attemptCounter;
        private DateTime? lastAttempt;
        private DateTime? lockedTo;

         /// <summary>
        /// User identify code.
        /// </summary>
        internal int IdUziv { get { return id_uziv; } set { id_uziv = value; } }

        /// <summary>
        /// User login.
        /// </summary>
        internal string LoginUziv { get { return login_uziv; } set { login_uziv = value; } }

        /// <summary>
        /// Login type code.
        /// </summary>
        internal int TypUziv { get { return typ_uziv; } set { typ_uziv = value; } }

        /// <summary>
        /// Login full name.
        /// </summary>
        internal string PopisUziv { get { return popis_uziv; } set { popis_uziv = value; } }

        internal int Flag { get { return flag; } set { flag = value; } }

        /// <summary>
        /// Sign of the existence of the limitation.
        /// </summary>
        internal bool UseTimeLimitedPwd { get { return useTimeLimitedPwd; } set { useTimeLimitedPwd = value; } }

        /// <summary>
        /// Current user electronic mail.
        /// </summary>
        internal string Email { get { return email; } set { email = value; } }

        /// <summary>
        /// Value of the password state.
        /// </summary>
        internal UserPasswordSecurity.UserPasswordStateEnum PasswordState { get { return passwordState; } set { passwordState = value; } }

        /// <summary>
        /// Password expiration time.
        /// </summary>
        internal DateTime? PwdExpirTime { get { return pwdExpirTime; } set { pwdExpirTime = value; } }

        internal string Totp { get { return totp; } set { totp = value; } }

        internal string TotpAlgorithm { get { return totpAlgorithm; } set { totpAlgorithm = value; } }

        /// <summary>
        /// Login state counter.
        /// </summary>
        internal int AttemptCounter { get { return attemptCounter; } set { attemptCounter = value; } }

        /// <summary>
        /// Date of last login state.
        /// </summary>
        internal DateTime? LastAttempt { get { return lastAttempt; } set { lastAttempt = value; } }

        /// <summary>
        /// Date of ending of possible blockade.
        /// </summary>
        internal DateTime? LockedTo { get { return lockedTo; } set { lockedTo = value; } }

        internal static readonly byte[] u = {0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00};

        /// <summary>
        /// Constructor of the class.
        /// </summary>
        public User()
        {}

        /// <summary>
        /// Settings login random deterministic keyed hash for substituting settings login to DB query - [WHERE login = ...]
        /// Trying protect substituting plaintext '¤setting¤' to DB query
        /// 2 (app - key)/32 rols usage with client side random select
        /// SHA-256 HMAC use
        /// </summary>
        /// <returns></returns>
        internal static byte[] SettingLoginDbStringRnd()
        {
            byte[] key = new byte[64];
            // Picks one of 10 start offsets in steps of 32 and copies 64 bytes, so two
            // neighbouring 32-byte rows form the key. Index 9 gives offset 288 and reads bytes 288
            // to 351, so K.Reveal() must return at least 352 bytes. The result matches one entry
            // of SettingLoginDbStrings() at the same index.
            Buffer.BlockCopy(K.Reveal(), new Random().Next(0, 10) * 32, key, 0, 64); // 2 (app key) x 32 (rols)
            // HMACSHA256 is deterministic for a fixed key, so each of the 10 offsets always gives
            // the same 32-byte value.
            using (var sha256 = new HMACSHA256(key))
            {
                return sha256.ComputeHash(System.Text.Encoding.UTF8.GetBytes(SettingLoginUserName)); // 32 = 256 bits
            }
        }

        /// <summary>
        /// Returns all 10 possible settings-login hashes in offset order, so a lookup can match
        /// whichever one SettingLoginDbStringRnd() picked.
        /// </summary>
        internal static List<byte[]> SettingLoginDbStrings()
        {
            List<byte[]> r = new List<byte[]>(10);
            // The count and stride must stay equal to the range and step used in
            // SettingLoginDbStringRnd(), or the lists stop matching.
            for (int i = 0; i < 10; i++)
            {
                byte[] key = new byte[64];
                Buffer.BlockCopy(K.Reveal(), i * 32, key, 0, 64); // 2 (app keys) x 32 (1 key x 32 rols)
                using (var sha256 = new HMACSHA256(key))
                {
                    r.Add(sha256.ComputeHash(System.Text.Encoding.UTF8.GetBytes(SettingLoginUserName))); // 32 = 256 bits
                }
            }

            return r;
        }

        internal static byte[] HMACSHA256hash(string text)
        {
            // The parameterless constructor generates a fresh random key, so repeated calls on the
            // same text return different hashes.
            using (var sha256 = new HMACSHA256())
            {
                return sha256.ComputeHash(System.Text.Encoding.UTF8.GetBytes(text));
            }
        }

        /// <summary>
        /// Result of hashing user login. Constant for login.
        /// Constant for user login, no possibility of user change. Possible for LoginHistoryDbString(SQL query string parameter) call/substitution.
        /// </summary>
        /// <param name="login"></param>
        /// <returns></returns>
        internal static byte[] EncryptLogin(string login)
        {
            // Loads the shared login key once. Every login hash depends on it, so changing it
            // changes all results.
            SetLoginKey();
            
            // login hash key, constant for login string
            byte[] userHashKey;
            // Step one derives a per-login key: the row picked from the login keys an HMAC over
            // the shared login key. This gives the same key for the same login.
            using (var sha256 = new HMACSHA256(Encoding.UTF8.GetBytes(GetUserLoginKey(login))))
            {
                userHashKey = sha256.ComputeHash(loginKey);
            }

            //login hash
            using (var sha256 = new HMACSHA256(userHashKey))
            {
                // Step two hashes the login itself with that derived key. The result is 32 bytes
                // and stays stable while the key material stays the same.
                return sha256.ComputeHash(Encoding.UTF8.GetBytes(login));
            }
        }

        /// <summary>
        /// Encrypt method for SQL (parameter).
        /// </summary>
        /// <param name="login"></param>
        /// <returns>Hash string.</returns>
        internal static byte[] EncryptLoginHist(string login)
        {
            SetLoginKey();

            //index vyberu hash-key
            int resultIndex = UserPasswordSecurity.resultStringIndex(login);

            // substituting index to login string
            string hashString = string.Format("{0}¤{1:000}", login, resultIndex);

            // login hash key, constant for login string
            byte[] userHashKey;
            using (var sha256 = new HMACSHA256(Encoding.UTF8.GetBytes(GetUserLoginKey(hashString))))
            {
                userHashKey = sha256.ComputeHash(loginKey);
            }

            //login hash
            using (var sha256 = new HMACSHA256(userHashKey))
            {
                return sha256.ComputeHash(Encoding.UTF8.GetBytes(hashString));
            }
        }

        internal static string GetUserLoginKey(string login)
        {
            // combination of hash-key substitution and mod for protect access to hashed string
            byte[] _hashKeyStr = new byte[32]; // SHA256 generates 256bits = 32bytes
            // Selects a 32-byte row at an offset of the row index times 32. The buffer must cover
            // the largest index that resultStringIndex can return.
            Buffer.BlockCopy(K.Reveal(), UserPasswordSecurity.resultStringIndex(login) * 32, _hashKeyStr, 0, 32);
            return Encoding.UTF8.GetString(_hashKeyStr, 0, _hashKeyStr.Length);
        }

        internal static void SetLoginKey()
        {
            // The key is cached for the whole process until ResetLoginKey clears it. The next call
            // after that loads it from the database again.
            if (loginKey == null)
            {
                Data dtFactory = new Data();
                loginKey = dtFactory.GetOrCreateLoginKey(false);
            }
        }

        internal static void ResetLoginKey()
        {
            // Forces the next hash call to reload the key. Call this after the stored key changes,
            // or old hashes keep being produced.
            loginKey = null;
        }

        private static byte[] loginKey = null;
    }
}

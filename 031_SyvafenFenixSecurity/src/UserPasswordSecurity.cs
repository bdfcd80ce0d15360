using System;
using System.Collections.Generic;
using System.Linq;
using System.Security.Cryptography;
using System.Text;
using System.Threading.Tasks;

namespace Syvafen.Fenix.Security
{
    /// <summary>
    /// Password hashing, verification and changes of Fenix users (tables uziv_pwd, uziv_pwd_hist,
    /// uziv_pwd_tmr through Data), with the legacy logpwd passwords moved over on first use.
    /// </summary>
    public class UserPasswordSecurity
    {
        /// <summary>
        /// Numbers match the client's EUzivatelOveren, which takes these values as they are.
        /// </summary>
        public enum UserAuthenticationStateEnum
        {
            Validated = 0,
            NotExists = 1,
            PasswordIncorrect = 2,
            Unverified = 3,
            PasswordIsReseted = 4,
            OneShotPassword = 5,
            PasswordIsExpired = 6,
            OneShotPasswordExpired = 7,
            TemporarilyBlocked = 8,
            AuthenticationError = 9,
            DatabaseAccountUnusable = 10
        }

        /// <summary>
        /// uziv_pwd_tmr.temp_pwd_activated: N, R, A, E.
        /// </summary>
        public enum UserPasswordStateEnum
        {
            Default = 0,
            Reseted = 1,
            TempPwdActivated = 2,
            ErrorFlag = 3
        }

        public enum PasswordStrength
        {
            VeryWeak = 0,
            Weak = 1,
            Medium = 2,
            Strong = 3,
            VeryStrong = 4
        }

        internal class UsrLoginHashInfo
        {
            internal enum UsrLoginHashInfData2Flag
            {
                Uzivatel = 0
            }

            public byte[] Hash { get; set; }

            public UsrLoginHashInfData2Flag Flag { get; set; }
        }

        /// <summary>
        /// Rules of sau_uziv_nast PWD_POLICY_SETTINGS, one set for administrators, one for the others.
        /// </summary>
        internal class UsrPwdSettings
        {
            public UsrPwdParams adminPwdParams;

            public UsrPwdParams commonPwdParams;
        }

        internal class UsrPwdParams
        {
            public int MinLength { get; set; }

            public PasswordStrength MinStrength { get; set; }
        }

        /// <summary>
        /// Strength from the size of the character pool the password draws on and its length.
        /// </summary>
        public static class PasswordEvaluator
        {
            /// <summary>
            /// Returns the entropy in bits and its strength; resultNote is empty unless the password
            /// breaks a rule (empty, or holding the login).
            /// </summary>
            public static Tuple<double, PasswordStrength> Evaluate(string password, string login, out string resultNote)
            {
                resultNote = string.Empty;
                if (string.IsNullOrEmpty(password))
                {
                    resultNote = $"Heslo nesmí být prázdné{'\u00A0'}!";
                    return Tuple.Create(0.0, PasswordStrength.VeryWeak);
                }
                if (!string.IsNullOrWhiteSpace(login) && password.IndexOf(login.Trim(), StringComparison.OrdinalIgnoreCase) >= 0)
                {
                    resultNote = $"Heslo nesmí obsahovat přihlašovací jméno{'\u00A0'}!";
                }

                int pool = 0;
                if (password.Any(char.IsLower)) pool += 26;
                if (password.Any(char.IsUpper)) pool += 26;
                if (password.Any(char.IsDigit)) pool += 10;
                if (password.Any(c => !char.IsLetterOrDigit(c))) pool += 33;

                double bits = password.Length * Math.Log(pool, 2);
                PasswordStrength strength;
                if (bits < 28) strength = PasswordStrength.VeryWeak;
                else if (bits < 36) strength = PasswordStrength.Weak;
                else if (bits < 60) strength = PasswordStrength.Medium;
                else if (bits < 128) strength = PasswordStrength.Strong;
                else strength = PasswordStrength.VeryStrong;

                return Tuple.Create(bits, strength);
            }
        }

        /// <summary>
        /// Key part mixed into K.Reveal's key (Process1.cs); the product's own value is not in this
        /// repository, this one is all zero like User.u.
        /// </summary>
        internal static readonly byte[] p = { 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00, 0x00 };

        /// <summary>
        /// Rows of 32 bytes in the revealed key block that a login may select.
        /// </summary>
        private const int LoginKeyRows = 32;

        private const string UpperChars = "ABCDEFGHIJKLMNOPQRSTUVWXYZ";
        private const string LowerChars = "abcdefghijklmnopqrstuvwxyz";
        private const string NumberChars = "0123456789";
        private const string SpecialChars = "!#$%&()*+,-./:;<=>?@[]^_{|}~";

        /// <summary>
        /// Uživatel má v systému záznam s heslem (nového nebo starého formátu)
        /// </summary>
        public bool PasswordFound { get; private set; }

        /// <summary>
        /// Row of the key block for a login: the same login always gives the same row.
        /// </summary>
        internal static int resultStringIndex(string login)
        {
            using (SHA256 sha = SHA256.Create())
            {
                byte[] hash = sha.ComputeHash(Encoding.UTF8.GetBytes(login ?? string.Empty));
                return (int)(BitConverter.ToUInt32(hash, 0) % LoginKeyRows);
            }
        }

        /// <summary>
        /// PBKDF2 of login and password with a new random salt; the hash holds the login, so a
        /// renamed login no longer matches.
        /// </summary>
        internal static PwdCredencialBytes HashPassword(string login, string password)
        {
            return InternalTools.HashData(HashInput(login, password));
        }

        internal static bool PasswordMatches(string login, string password, PwdCredencialBytes stored)
        {
            if (stored == null || stored.Salt == null || stored.Hash == null)
                return false;
            return InternalTools.SecureEquals(InternalTools.HashData(HashInput(login, password), stored.Salt).Hash, stored.Hash);
        }

        private static string HashInput(string login, string password)
        {
            return login + "¤" + password;
        }

        /// <summary>
        /// Random password of the chosen character kinds, each chosen kind at least once.
        /// </summary>
        public static string GenerateRandomPassword(int length, bool useUpperCase, bool useLowerCase, bool useNumbers, bool useSpecialChars)
        {
            List<string> sets = new List<string>();
            if (useUpperCase) sets.Add(UpperChars);
            if (useLowerCase) sets.Add(LowerChars);
            if (useNumbers) sets.Add(NumberChars);
            if (useSpecialChars) sets.Add(SpecialChars);
            if (sets.Count == 0)
                throw new ArgumentException("Není zvolen žádný druh znaků hesla.");
            if (length < sets.Count)
                throw new ArgumentException($"Heslo musí mít alespoň {sets.Count} znaků.", nameof(length));

            string all = string.Concat(sets);
            char[] result = new char[length];
            using (RandomNumberGenerator rng = RandomNumberGenerator.Create())
            {
                for (int i = 0; i < length; i++)
                {
                    string set = i < sets.Count ? sets[i] : all;
                    result[i] = set[RandomBelow(rng, set.Length)];
                }
                // the first characters hold one of each kind: shuffle them away from the start
                for (int i = length - 1; i > 0; i--)
                {
                    int j = RandomBelow(rng, i + 1);
                    char c = result[i]; result[i] = result[j]; result[j] = c;
                }
            }
            return new string(result);
        }

        private static int RandomBelow(RandomNumberGenerator rng, int max)
        {
            byte[] buf = new byte[4];
            uint limit = uint.MaxValue - (uint.MaxValue % (uint)max);
            uint value;
            do
            {
                rng.GetBytes(buf);
                value = BitConverter.ToUInt32(buf, 0);
            } while (value >= limit);
            return (int)(value % (uint)max);
        }

        /// <summary>
        /// Checks the password against the stored hash. A login with no hash yet but a password in
        /// the old logpwd format is checked against that one and, when it matches, moved over.
        /// </summary>
        internal bool VerifyPassword(string login, string password)
        {
            Data data = new Data();
            PwdCredencialBytes stored = data.GetStoredUserCredentials(login);
            if (stored.Salt != null && stored.Hash != null)
            {
                PasswordFound = true;
                return PasswordMatches(login, password, stored);
            }

            string oldPassword = OldPwdFormat.GetOldUserPwd(login);
            PasswordFound = !string.IsNullOrEmpty(oldPassword);
            // the old format compares both sides trimmed
            if (!PasswordFound || oldPassword.Trim() != (password ?? string.Empty).Trim())
                return false;

            data.SaveUserPassword(login, password);
            OldPwdFormat.DeleteOldUserPwd(login);
            OldPwdFormat.RemoveOrphanedPasswords();
            UdalostFenixList.ZapisUdalostFenix("Převedeno heslo starého formátu uživatele \"" + login + "\"", Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.Informace);
            return true;
        }

        /// <summary>
        /// Ověření přihlašovacích údajů (např. správce před správní operací)
        /// </summary>
        internal bool LogIn(string login, string password)
        {
            User user = new Data().GetUser(login);
            return user != null && VerifyPassword(user.LoginUziv, password);
        }

        /// <summary>
        /// Replaces the password with a random one nobody knows and sets the state (R or E); the
        /// failed-attempt count stays, so the caller still sees how many attempts led here.
        /// </summary>
        internal void SetRandomPassword(string login, char tempPwdActivated)
        {
            Data data = new Data();
            data.SaveUserPassword(login, GenerateRandomPassword(16, true, true, true, true));
            data.SetUserExtendedParamsByChangePassword(login, tempPwdActivated, false);
        }

        /// <summary>
        /// Stores a one-shot password (state A, expiry after TEMP_PWD_LIFETIME). attemptReset false
        /// keeps counting the attempts made with earlier, expired one-shot passwords.
        /// </summary>
        internal void SetTempPassword(string login, string tempPassword, bool attemptReset)
        {
            Data data = new Data();
            data.SaveUserPassword(login, tempPassword);
            data.SetUserExtendedParamsByChangePassword(login, 'A', attemptReset);
        }

        /// <summary>
        /// Změna hesla uživatele: ověří původní heslo, pravidla složitosti a historii hesel.
        /// A user who has just signed in with a one-shot password (consumed, state R) in this
        /// process changes it without the old one.
        /// </summary>
        internal Task<(bool ok, string alert)> ChangePassword(string login, string oldPassword, string newPassword)
        {
            return Task.Run(() =>
            {
                Data data = new Data();
                User user = data.GetUser(login);
                if (user == null)
                    return (false, $"Uživatel \"{login}\" neexistuje{'\u00A0'}!");
                login = user.LoginUziv;

                bool oneShotConsumed = user.PasswordState == UserPasswordStateEnum.Reseted && Connection.LoggedIn
                                       && string.Equals(Connection.FxUzivatel, login, StringComparison.OrdinalIgnoreCase);
                if (!oneShotConsumed && !VerifyPassword(login, oldPassword))
                    return (false, $"Původní heslo není zadáno správně{'\u00A0'}!");

                string alert = CheckPasswordRules(login, newPassword, SelectPwdParams(data.ReadUserPasswordSettings(), user.TypUziv));
                if (alert.Length > 0)
                    return (false, alert);

                List<PwdCredencialHistBytes> history = data.GetStoredUserHistCredentials(login);
                if (PasswordMatches(login, newPassword, data.GetStoredUserCredentials(login)) || InHistory(login, newPassword, history))
                    return (false, $"Heslo již bylo v minulosti použito, zadejte jiné heslo{'\u00A0'}!");

                PwdCredencialBytes credential = HashPassword(login, newPassword);
                data.SaveUserPassword(login, credential);
                data.SaveUserHistCredentials(login, AddToHistory(history, credential, data.GetPwdHistCount()));
                data.SetUserExtendedParamsByChangePassword(login);
                PasswordFound = true;

                UdalostFenixList.ZapisUdalostFenix("Změna hesla uživatele \"" + login + "\"", Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.Informace);
                return (true, string.Empty);
            });
        }

        /// <summary>
        /// Bezpečnostní reset hesla: nastaví heslo (účet typu typUziv založí, chybí-li) a uvolní
        /// blokace.
        /// </summary>
        internal Task ResetPassword(string login, int typUziv, string password)
        {
            return Task.Run(() =>
            {
                Data data = new Data();
                User user = data.GetUser(login);
                if (user == null)
                {
                    data.CreateUser(login, typUziv);
                    user = data.GetUser(login);
                }

                string alert = CheckPasswordRules(user.LoginUziv, password, SelectPwdParams(data.ReadUserPasswordSettings(), user.TypUziv));
                if (alert.Length > 0)
                    throw new Exception(alert);

                data.SaveUserPassword(user.LoginUziv, password);
                data.SetUserExtendedParamsByChangePassword(user.LoginUziv);
            });
        }

        /// <summary>
        /// Administrators (typ_uziv 1 and above) get the admin rules.
        /// </summary>
        internal static UsrPwdParams SelectPwdParams(UsrPwdSettings settings, int typUziv)
        {
            return typUziv >= (int)Connection.ETypUzivatele.Admin ? settings.adminPwdParams : settings.commonPwdParams;
        }

        /// <summary>
        /// Empty when the password keeps the rules, else the message for the user. Missing params
        /// (a role left out of the setting) check only the evaluator's rules.
        /// </summary>
        internal static string CheckPasswordRules(string login, string password, UsrPwdParams pwdParams)
        {
            string note;
            PasswordStrength strength = PasswordEvaluator.Evaluate(password, login, out note).Item2;
            if (note.Length > 0)
                return note;
            if (pwdParams == null)
                return string.Empty;
            if (password.Length < pwdParams.MinLength)
                return $"Heslo musí mít alespoň {pwdParams.MinLength} znaků{'\u00A0'}!";
            if (strength < pwdParams.MinStrength)
                return $"Nedostatečně silné heslo, požadováno heslo úrovně \"{pwdParams.MinStrength}\"{'\u00A0'}!";
            return string.Empty;
        }

        internal static bool InHistory(string login, string password, List<PwdCredencialHistBytes> history)
        {
            return history.Any(h => PasswordMatches(login, password, new PwdCredencialBytes { Salt = h.Salt, Hash = h.Hash }));
        }

        /// <summary>
        /// Newest first, cut to the PWD_HIST_COUNT newest; the mark is the time of the change.
        /// </summary>
        internal static List<PwdCredencialHistBytes> AddToHistory(List<PwdCredencialHistBytes> history, PwdCredencialBytes credential, int histCount)
        {
            List<PwdCredencialHistBytes> result = new List<PwdCredencialHistBytes>
            {
                new PwdCredencialHistBytes { Mark = BitConverter.GetBytes(DateTime.UtcNow.Ticks), Salt = credential.Salt, Hash = credential.Hash }
            };
            result.AddRange(history);
            return result.Take(Math.Max(histCount, 1)).ToList();
        }
    }
}

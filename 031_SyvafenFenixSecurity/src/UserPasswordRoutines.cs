/*
 * Checks a login and password against stored user and password-policy data, and keeps the outcome
 * in this instance's state. The check can return a result such as validated, one-shot password,
 * expired, temporarily blocked or error. AuthenticateUser resolves the login (including a Windows
 * domain login with no password) and hands off to ValidatePassword. ValidatePassword verifies the
 * password, applies lifetime, lock and attempt-counter rules, and writes counters and locks to the
 * uziv_pwd_tmr table. GenerTempPwd creates a one-shot password, stores it and emails it using the
 * SMTP row read by ReadPwdSmtpMailSetting. Most methods rely on _user having been loaded by a
 * ReadUser overload first; the public properties read that cached user and the lazily cached
 * settings object.
 */
using System;
using System.Collections.Generic;
using System.Security;
using System.Data.SqlClient;
using System.Data.OleDb;
using System.Net.Mail;
using System.Threading.Tasks;
using OLEDBConn = System.Data.OleDb.OleDbConnection;

namespace Syvafen.Fenix.Security
{
    public class UserPasswordRoutines
    {
        #region [ --------------------------------- Variables ------------------------------ ]
        /// <summary>
        /// Marker for "no remaining days computed" (32767, which is also short.MaxValue).
        /// ValidatePassword resets RemainingDays to it on every call, and mfGetExpirationDayInWords
        /// maps it to an empty string because it is outside 0..7.
        /// </summary>
        public const int PWD_REMAINING_DAYS_NOT_SET = 32767;
        /// <summary>
        /// A single settings object that is cleared and refilled in place by mpClearSmtpMailSetting
        /// and ReadPwdSmtpMailSetting, so its content reflects the most recent read for the current
        /// _user.
        /// </summary>
        SmtpSettings mSmtpMailSetting = new SmtpSettings();
        /// <summary>
        /// Minutes of temporary lock applied on the third consecutive wrong password of a type-0
        /// user.
        /// </summary>
        const int temporarilyDbBlockTimeout_1 = 5;
        /// <summary>
        /// Minutes of temporary lock applied on the sixth consecutive wrong password of a type-0
        /// user.
        /// </summary>
        const int temporarilyDbBlockTimeout_2 = 15;

        /// <summary>
        /// Exposes the same object that GenerTempPwd uses for sending; it stays empty until
        /// ReadPwdSmtpMailSetting finds a recipient and an SMTP row with a server.
        /// </summary>
        internal SmtpSettings SmtpMailSetting { get { return mSmtpMailSetting; } }

        /// <summary>
        /// Set by AuthenticateUser and ValidatePassword. It can turn false after a correct password
        /// when expiry, a lock or an error flag applies.
        /// </summary>
        bool mbPwdIsValid;
        /// <summary>
        /// přihlášení do Fénixu proběhlo úspěšně
        /// </summary>
        public bool PwdIsValid { get { return mbPwdIsValid; } internal set { mbPwdIsValid = value; } }

        /// <summary>
        /// True only when AuthenticateUser accepted an empty password through the current Windows
        /// identity.
        /// </summary>
        bool mbJeDomenovyUcet;
        /// <summary>
        /// Pro aktuálního uživatele (přihlášeného do Windows) je nastavena(/není) automatická autentizace do Fénixu
        /// </summary>
        public bool JeDomenovyUcet { get { return mbJeDomenovyUcet; } internal set { mbJeDomenovyUcet = value; } }

        /// <summary>
        /// Uživatel použil jednorázové heslo a je nutné ho změnit
        /// </summary>
        public bool OneShotPwd
        {
            get
            {
                // A null _user means no user has been read yet or the last lookup found nothing;
                // all user-derived flags report false in that case.
                if (_user == null)
                    return false;
                else
                    return _user.PasswordState == UserPasswordSecurity.UserPasswordStateEnum.TempPwdActivated;
            }
        }

        /// <summary>
        /// Uživatel má platnost hesla omezenou v čase
        /// </summary>
        public bool TimeLimitedPwd
        {
            get
            {
                if (_user == null)
                    return false;
                else
                    return _user.UseTimeLimitedPwd;
            }
        }

        /// <summary>
        /// Copied from the stored user by readAndRemenberUserSettings and compared with the current
        /// time in EvaluatePasswordLifetime.
        /// </summary>
        System.Nullable<DateTime> pwdExpirTime;
        /// <summary>
        /// Časové omezení platnosti hesla
        /// </summary>
        public System.Nullable<DateTime> PwdExpirTime { get { return pwdExpirTime; } }

        /// <summary>
        /// Uzivatel je zablokovan do daneho casu
        /// </summary>
        public System.Nullable<DateTime> PwdIsLockedTo { get { return pwdIsLockedTo; } }

        /// <summary>
        /// Whole calendar days between today and the expiry date, filled by
        /// EvaluatePasswordLifetime. It keeps PWD_REMAINING_DAYS_NOT_SET when no expiry applies.
        /// </summary>
        int miRemainingDays;
        /// <summary>
        /// Počet zbývajících dní do vypršení hesla
        /// </summary>
        public int RemainingDays { get { return miRemainingDays; } }

        /// <summary>
        /// Czech wording of RemainingDays for 0 to 7 days, otherwise empty.
        /// </summary>
        string msExpirationDay;
        /// <summary>
        /// Den vypršení hesla
        /// </summary>
        public string ExpirationDay { get { return msExpirationDay; } }

        /// <summary>
        /// Set to true only by EvaluatePasswordLifetime when the expiry time has passed. No method
        /// here sets it back to false.
        /// </summary>
        bool mbPwdIsExpired;
        /// <summary>
        /// Heslo uživatele vypršelo
        /// </summary>
        public bool PwdIsExpired { get { return mbPwdIsExpired; } }

        /// <summary>
        /// Uživatel nemá vygenerováno jednorázové heslo pro přihlášení do Fénixu
        /// </summary>
        public bool PwdIsReseted
        {
            get
            {
                if (_user == null)
                    return false;
                else
                    return _user.PasswordState == UserPasswordSecurity.UserPasswordStateEnum.Reseted;
            }
        }

        /// <summary>
        /// Uživatel má stav odstavky nebo určité podezření na neoprávněné přihlašování
        /// </summary>
        public bool PwdErrorState
        {
            get
            {
                if (_user == null)
                    return false;
                else
                    return _user.PasswordState == UserPasswordSecurity.UserPasswordStateEnum.ErrorFlag;
            }
        }

        /// <summary>
        /// True while a stored locked_to time lies in the future at the last ValidatePassword call.
        /// It is cleared when an expired lock is released.
        /// </summary>
        bool mbPwdIsTemporarilyBlocked;
        /// <summary>
        /// Indikátor dočasného zablokování hesla
        /// </summary>
        public bool PwdIsTemporarilyBlocked { get { return mbPwdIsTemporarilyBlocked; } }

        /// <summary>
        /// Dny trvání jednorázového hesla
        /// </summary>
        public int LimitedPwdLifetimeSetting
        {
            // Settings are loaded on first access through ReadSettings and then reused for the
            // life of this instance. Later changes in the database are not seen by the same
            // instance.
            get
            {
                if (_uzivPwdTmrSettings==null)
                    ReadSettings();
                return _uzivPwdTmrSettings.LimitedPwdLifetimeSetting;
            }
        }

        /// <summary>
        /// Dny trvání jednorázového hesla
        /// </summary>
        public int TempPwdLifetimeSetting
        {
            get
            {
                if (_uzivPwdTmrSettings == null)
                    ReadSettings();
                return _uzivPwdTmrSettings.TempPwdLifetimeSetting;
            }
        }

        /// <summary>
        /// Používá nastavený režim jednorázového hesla?
        /// </summary>
        public bool UseTempPwdSetting
        {
            get
            {
                if (_uzivPwdTmrSettings == null)
                    ReadSettings();
                return _uzivPwdTmrSettings.UseTempPwdSetting;
            }
        }

        /// <summary>
        /// Používá nastavené dvoufázové ověřování MFA?
        /// </summary>
        public bool UseMFA
        {
            get
            {
                if (_uzivPwdTmrSettings == null)
                    ReadSettings();
                return _uzivPwdTmrSettings.UseMFA;
            }
        }

        /// <summary>
        /// Používá nastavený režim zaslání hesla do e-mailu?
        /// </summary>
        public bool UseTimeLimitedPwdSetting
        {
            get
            {
                if (_uzivPwdTmrSettings == null)
                    ReadSettings();
                return _uzivPwdTmrSettings.UseTimeLimitedPwdSetting;
            }
        }

        /// <summary>
        /// Loaded from the stored attempt_counter when a user is read, and changed in step with the
        /// database by IncreaseLoginAttemptCounter and ResetLoginAttemptCounter.
        /// </summary>
        int miLoginAttemptCounter;
        /// <summary>
        /// Počet chybných pokusů přihlášení pod zadaným loginem
        /// </summary>
        public int LoginAttemptCounter { get { return miLoginAttemptCounter; } }

        /// <summary>
        /// Správa složitosti hesla
        /// </summary>
        public int PwdPolicyLevelSetting
        {
            get
            {
                if (_uzivPwdTmrSettings == null)
                    ReadSettings();
                return _uzivPwdTmrSettings.PwdPolicyLevelSetting;
            }
        }

        /// <summary>
        /// Time of the last failed attempt. It is loaded from the stored user and set in memory by
        /// SetLoginLastAttempt, IncreaseLoginAttemptCounter and SetPwdTemporarilyBlock.
        /// </summary>
        System.Nullable<DateTime> loginLastAttempt;
        /// <summary>
        /// Čas posledního nezdařeného přihlášení
        /// </summary>
        public System.Nullable<DateTime> LoginLastAttempt { get { return loginLastAttempt; } }

        /// <summary>
        /// Changes only the in-memory value; nothing is written to the database here.
        /// </summary>
        public void SetLoginLastAttempt()
        {
            loginLastAttempt = DateTime.Now;
        }

        /// <summary>
        /// Returns the stored TOTP value of the loaded user as it is kept, or an empty string when
        /// no user is loaded.
        /// </summary>
        public string TotpEncryptedKey
        {
            get
            {
                if (_user == null)
                    return string.Empty;
                else
                    return _user.Totp;
            }
        }

        public string TotpAlgorithm
        {
            get
            {
                if (_user == null)
                    return string.Empty;
                else
                    return _user.TotpAlgorithm;
            }
        }

        /// <summary>
        /// Reads the SMTP settings already held in memory and does not query the database. It is
        /// false after construction or after any clear, until ReadPwdSmtpMailSetting has filled
        /// both the recipient and the server.
        /// </summary>
        public bool PasswordEmailParamsConfigured
        {
            get
            {
                return !(string.IsNullOrWhiteSpace(SmtpMailSetting.Adresati) || string.IsNullOrWhiteSpace(SmtpMailSetting.SmtpServer));
            }
        }

        /// <summary>
        /// Uživatel má v systému záznam s heslem
        /// </summary>
        public bool PasswordFound { get => pwdFound; private set => pwdFound = value; }

        /// <summary>
        /// Result of the last ValidatePassword call. GenerTempPwd reads it to decide whether the
        /// new temporary password must be changed on first use.
        /// </summary>
        UserPasswordSecurity.UserAuthenticationStateEnum userAuthenticationState;
        /// <summary>
        /// Set by ChangePassword from the outcome of the password change; read through
        /// PasswordFound.
        /// </summary>
        bool pwdFound;

        #endregion
        #region [ -------------------------------- Methods --------------------------------- ]

        /// <summary>
        /// Entry point for a login. It sets the connection's user name first, so audit entries
        /// written during validation carry the login. The returned state tells the caller what
        /// happened. The out token proves to SendTempPwd and SendNewTempPwd that the matching state
        /// was reached. The token stays UnknownLoginState for any outcome that is not mapped below.
        /// </summary>
        public UserPasswordSecurity.UserAuthenticationStateEnum AuthenticateUser(string login, string password, bool withDialog, out ILoginState operationToken)
        {
            // The default token is assigned before any early return, so the out parameter is
            // defined on every path.
            operationToken = new UnknownLoginState();
            // Connection state is process-wide, so each call overwrites the user recorded by any
            // earlier authentication.
            Connection.FxUzivatel = login;

            JeDomenovyUcet = false;
            PwdIsValid = false;
            bool bWindowsWhereLoggedIn = false;
            Data data = new Data();

            // Detekce automatické autentizace na základě domén. přihlášení k Windows
            if (string.IsNullOrEmpty(password))
            {
                // A domain login is tried only when no password is given; any non-empty password
                // goes through normal verification.
                bWindowsWhereLoggedIn = WindowsIdentityRoutines.IsValidCurrentWindowsIdentityName(login);
            }

            // Logins are compared in lower case from here on, so the stored login must match in
            // lower case.
            login = login.ToLower();
            if (bWindowsWhereLoggedIn)
            {
                // odklonit doménu do loginu
                if (!WindowsIdentityRoutines.ExtractDomainName(login).Equals(data.GetSettingDomainNameSAU(), StringComparison.CurrentCultureIgnoreCase))
                {
                    // The user name is cleared before the audit entry, so a rejected domain login
                    // is written without an identity.
                    Connection.FxUzivatel = string.Empty;
                    UdalostFenixList.ZapisUdalostFenixWithAuditIdentity("AuthenticateUser: NotExists", Connection.FxUzivatel,
                        UdalostFenixList.ZapisLogExInfo.Varovani);
                    return UserPasswordSecurity.UserAuthenticationStateEnum.NotExists;
                }

                // Only the user-name part of a domain login is looked up. For example, a login of
                // the form domain\name becomes name once its domain matches the configured one.
                login = WindowsIdentityRoutines.ExtractUserName(login);
            }

            // Načtení nastavení uživatele
            ReadUser(login);
            // ReadUser set _user to null because no stored user matches the login.
            if (_user == null)
            {
                Connection.FxUzivatel = string.Empty;
                UdalostFenixList.ZapisUdalostFenixWithAuditIdentity("AuthenticateUser: NotExists", Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.Varovani);
                return UserPasswordSecurity.UserAuthenticationStateEnum.NotExists;
            }

            // Save user
            Connection.IdUziv = _user.IdUziv;
            // The stored user type is cast directly into the connection's enum, so both must use
            // the same numeric values.
            Connection.TypUzivatele = (Connection.ETypUzivatele)_user.TypUziv;

            // Read Uzivatel-Osoba-Organizace Id and Name
            (string uidOO, string nazevOO) uzivOsobaOo= data.GetUser_UzivOsobaOrs(_user.IdUziv);
            // The organisation id and name of the user are kept on the shared connection for later
            // use by other code.
            Connection.OsobaOrganizaceUid= uzivOsobaOo.uidOO;
            Connection.OsobaOrganizaceNazev=uzivOsobaOo.nazevOO;

            // The domain path returns Validated without checking a password, lock, expiry or
            // attempt counter.
            if (bWindowsWhereLoggedIn)
            {
                JeDomenovyUcet = true;
                PwdIsValid = true;

                operationToken = new FinalizedLoginState();
                return UserPasswordSecurity.UserAuthenticationStateEnum.Validated;
            }

            // ValidatePassword loads the user again by login and applies all password rules.
            UserPasswordSecurity.UserAuthenticationStateEnum authState = ValidatePassword(login, password);

            // default operation token for not withDialog=false -> token is preset,
            // for withDialog=true whole process of authentiaction will be completed after user confirms it (no extra challenge needed)
            if (withDialog)
            {
                // With a dialog, the state decides which token allows the follow-up action. The
                // two states that regenerate a temporary password do so here, before the caller
                // sees the result.
                switch (authState)
                {
                    // regular login no other challenge is needed
                    case UserPasswordSecurity.UserAuthenticationStateEnum.Validated:
                        operationToken = new FinalizedLoginState();
                        break;
                    // entering TempPwd - opens dialog for entering new password
                    case UserPasswordSecurity.UserAuthenticationStateEnum.OneShotPassword:
                        operationToken = new OneShotPwdLoginState();
                        break;
                    // renewing pwd - opens dialog with info in case that TempPwd is activated and entered correctly
                    case UserPasswordSecurity.UserAuthenticationStateEnum.PasswordIncorrect:
                        operationToken = new PwdIncorrectLoginState();
                        break;
                    // renewing pwd - opens dialog with info in case that TempPwd is activated and entered correctly
                    case UserPasswordSecurity.UserAuthenticationStateEnum.PasswordIsReseted:
                    case UserPasswordSecurity.UserAuthenticationStateEnum.PasswordIsExpired:
                        // A reset or expired password gets a new emailed temporary password, but
                        // only when the temporary-password mode is enabled. GenerTempPwd returns
                        // false when no SMTP setup exists.
                        if (UseTempPwdSetting)
                           GenerTempPwd(login);
                        break;
                    // renewing TempPwd - opens dialog with info in case that TempPwd is activated and entered correctly
                    case UserPasswordSecurity.UserAuthenticationStateEnum.OneShotPasswordExpired:
                        // A type-0 user whose one-shot password expired gets no new one. From the
                        // third counted attempt on, the password is invalidated with the error
                        // flag instead. Every other user type gets a fresh temporary password.
                        if (_user.TypUziv == 0) // Administrator
                        {
                            // přes 3. pokus - invalidate
                            if (LoginAttemptCounter > 2)
                                InvalidatePassword(login, true);
                        }
                        else GenerTempPwd(login);
                        break;
                }
            }
            else if (authState == UserPasswordSecurity.UserAuthenticationStateEnum.Validated)
            {
                operationToken = new FinalizedLoginState();
            }

            // Each non-validated outcome is audited. A one-shot login is logged as information,
            // every other outcome as a warning.
            if (authState != UserPasswordSecurity.UserAuthenticationStateEnum.Validated)
            {
                UdalostFenixList.ZapisUdalostFenixWithAuditIdentity(string.Format("{0}: {1}", "AuthenticateUser", authState),
                    Connection.FxUzivatel, authState == UserPasswordSecurity.UserAuthenticationStateEnum.OneShotPassword ? UdalostFenixList.ZapisLogExInfo.Informace: UdalostFenixList.ZapisLogExInfo.Varovani);
            }

            return authState;

        }

        /// <summary>
        /// Increments the failed-attempt count in memory and then persists it together with the
        /// current time. It needs _user to be loaded, because the row is chosen by its id.
        /// </summary>
        internal void IncreaseLoginAttemptCounter()
        {
            try
            {
                // The in-memory count is raised before the write, so it stays raised even if the
                // database update fails and the wrapped exception is thrown.
                miLoginAttemptCounter++;
                loginLastAttempt = DateTime.Now;

                using (OLEDBConn connFenix = new OLEDBConn(Connection.ConnectionString))
                {
                    connFenix.Open();
                    using (OleDbCommand commandU = new OleDbCommand("UPDATE uziv_pwd_tmr SET attempt_counter=?,last_attempt=? WHERE id_uziv=?", connFenix))
                    {
                        // Stored as a SmallInt, so the count must fit in a 16-bit signed range.
                        commandU.Parameters.Add(new OleDbParameter("@attempt_counter", OleDbType.SmallInt)).Value = miLoginAttemptCounter;
                        commandU.Parameters.Add(new OleDbParameter("@last_attempt", OleDbType.Date)).Value = loginLastAttempt;
                        commandU.Parameters.Add(new OleDbParameter("@id_uziv", OleDbType.Integer)).Value = _user.IdUziv;
                        commandU.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
                // Any failure (connection, command or a missing _user) is rethrown as a general
                // exception with the original as its inner exception.
                throw new Exception(string.Format("Chyba ukládání parametrů přihlašování uživatele{0}!", '\u00A0'), ex);
            }
        }

        /// <summary>
        /// Clears the failed-attempt count and time, both in memory and in the database row of the
        /// loaded user.
        /// </summary>
        internal void ResetLoginAttemptCounter()
        {
            try
            {
                // Memory is cleared first; a later database failure leaves memory and database out
                // of step.
                miLoginAttemptCounter = 0;
                loginLastAttempt = null;

                using (OLEDBConn connFenix = new OLEDBConn(Connection.ConnectionString))
                {
                    connFenix.Open();
                    // NULL is stored rather than zero. When the user is read again, the count is
                    // taken from whatever the data layer maps NULL to.
                    using (OleDbCommand commandU = new OleDbCommand("UPDATE uziv_pwd_tmr SET attempt_counter=NULL,last_attempt=NULL WHERE id_uziv=?", connFenix))
                    {
                        commandU.Parameters.Add(new OleDbParameter("@id_uziv", OleDbType.Integer)).Value = _user.IdUziv;
                        commandU.ExecuteNonQuery();
                    }
                }
            }
            catch (Exception ex)
            {
                throw new Exception(string.Format("Chyba ukládání parametrů přihlašování uživatele{0}!", '\u00A0'), ex);
            }
        }

        /// <summary>
        /// Kontrola správnosti loginu a hesla a kontrola platnosti hesla (je-li povolena v nastavení uživ.pwd.tmr)
        /// </summary>
        public UserPasswordSecurity.UserAuthenticationStateEnum ValidatePassword(string login, string password)
        {
            // Načtení nastavení uživatele
            ReadUser(login);
            // An unknown login returns NotExists without touching counters, and the user-derived
            // fields have been cleared by ReadUser.
            if (_user == null) {
                userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.NotExists;
                return userAuthenticationState;
            }


            // Both public overloads end in the same private check once _user is loaded.
            return ValidatePassword(_user, password);
        }

        /// <summary>
        /// Kontrola správnosti loginu a hesla a kontrola platnosti hesla (je-li povolena v nastavení uživ.pwd.tmr)
        /// </summary>
        public UserPasswordSecurity.UserAuthenticationStateEnum ValidatePassword(int idLogin, string password)
        {
            // Načtení nastavení uživatele
            ReadUser(idLogin);
            // Same handling as the login overload, for a lookup by numeric user id.
            if (_user == null)
            {
                userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.NotExists;
                return userAuthenticationState;
            }


            // The private overload takes the user just loaded, so _user and the parameter refer to
            // the same object.
            return ValidatePassword(_user, password);
        }

        /// <summary>
        /// Core rule chain. It first verifies the password, then applies the rules in this order:
        /// expiry, lock release or lock, reset state, error flag, and failed-attempt counting.
        /// Finally it rotates a used one-shot or expired password and resets counters on success.
        /// Later rules can override the state set by earlier ones. The mode flag UseTempPwdSetting
        /// decides whether locks and attempt counting apply at all.
        /// </summary>
        private UserPasswordSecurity.UserAuthenticationStateEnum ValidatePassword(User user,string password)
        {
            string login = user.LoginUziv;
            Connection.FxUzivatel = login;

            // Per-call state is reset so values from an earlier call cannot leak into this result.
            userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.Unverified;
            bool bSmtpParams = false;
            miRemainingDays = UserPasswordRoutines.PWD_REMAINING_DAYS_NOT_SET;
            msExpirationDay = "";

            UserPasswordSecurity uzivPwd = new UserPasswordSecurity();

            // The raw verify result is kept separately in bPwdSaved. Later steps can set
            // mbPwdIsValid to false, but the final rotation and counter reset still need to know
            // that the password itself matched.
            bool bPwdSaved = uzivPwd.VerifyPassword(login, password);
            mbPwdIsValid = bPwdSaved;
            if (mbPwdIsValid)
            {
                userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.Validated;
            }
            else
            {
                userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.PasswordIncorrect;
            }

            // Loads the policy settings once per instance; later calls return at once.
            ReadSettings();
            // Without the temporary-password mode there is no lock, reset-state or attempt-counter
            // handling; only the error flag and password lifetime are checked.
            if (!UseTempPwdSetting)
            {
                if (user.PasswordState == UserPasswordSecurity.UserPasswordStateEnum.ErrorFlag)
                {
                    mbPwdIsValid = false;
                    userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.AuthenticationError;
                    return userAuthenticationState;
                }
                userAuthenticationState = EvaluatePasswordLifetime(userAuthenticationState);
            }
            else
            {
                // The SMTP lookup runs on every validation in this mode. A missing recipient or
                // server yields false and clears the mail settings.
                bSmtpParams = ReadPwdSmtpMailSetting();

                // timlimitedpwd
                userAuthenticationState= EvaluatePasswordLifetime(userAuthenticationState);

                // doba uzamčení
                if (pwdIsLockedTo.HasValue)
                {
                    // A lock that has ended is removed from the database. A lock still in force
                    // makes even a correct password fail with TemporarilyBlocked.
                    if (System.DateTime.Now > pwdIsLockedTo.Value)
                    {
                        // ResetPwdTemporarilyBlock returns true or throws, so the flag is cleared
                        // whenever the lock release is written.
                        if (ResetPwdTemporarilyBlock())
                            mbPwdIsTemporarilyBlocked = false;
                    }
                    else
                    {
                        // The password is treated as invalid while locked. Because the state is no
                        // longer PasswordIncorrect, the attempt counter is not raised during the
                        // lock.
                        mbPwdIsValid = false;
                        mbPwdIsTemporarilyBlocked = true;

                        userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.TemporarilyBlocked;
                    }
                }

                // Reseted
                if (user.PasswordState == UserPasswordSecurity.UserPasswordStateEnum.Reseted)
                {
                    // A reset password returns here regardless of what the password check found.
                    // No error flag, no attempt counting, no rotation and no counter reset happen
                    // on this path.
                    userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.PasswordIsReseted;
                    return userAuthenticationState;
                }

                // ErrorState
                if (user.PasswordState == UserPasswordSecurity.UserPasswordStateEnum.ErrorFlag)
                {
                    // The error flag overrides any earlier result, including a correct password or
                    // a lock.
                    mbPwdIsValid = false;
                    userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.AuthenticationError;
                }

                if (mbPwdIsValid && !bSmtpParams)
                {
                    if (userAuthenticationState == UserPasswordSecurity.UserAuthenticationStateEnum.PasswordIsReseted ||
                        userAuthenticationState == UserPasswordSecurity.UserAuthenticationStateEnum.PasswordIsExpired ||
                        userAuthenticationState == UserPasswordSecurity.UserAuthenticationStateEnum.OneShotPasswordExpired)
                    {
                        mbPwdIsValid = false;
                        userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.AuthenticationError;
                    }
                }

                // Only a plain wrong password is counted; expired, locked and error states are
                // not.
                if (userAuthenticationState == UserPasswordSecurity.UserAuthenticationStateEnum.PasswordIncorrect)
                {
                    IncreaseLoginAttemptCounter();

                    // Type-0 users have escalating consequences; other types are only counted.
                    if (user.TypUziv == 0) // Administrator
                    {
                        // The count is read after it was raised. For example, a stored count of 2
                        // becomes 3 here and sets a 5-minute lock, and 6 sets a 15-minute lock.
                        // Counts 1, 2, 4, 5, 7 and 8 only record the attempt.
                        switch (miLoginAttemptCounter)
                        {
                            case 0:
                            case 1:
                            case 2:
                            case 4:
                            case 5:
                            case 7:
                            case 8: { break; }
                            case 3: { SetPwdTemporarilyBlock(UserPasswordRoutines.temporarilyDbBlockTimeout_1); break; }
                            case 6: { SetPwdTemporarilyBlock(UserPasswordRoutines.temporarilyDbBlockTimeout_2); break; }
                            // From count 9 on (or any value outside 0..8), the password is
                            // invalidated with the error flag, and the method returns without the
                            // final steps.
                            default:
                                {
                                    InvalidatePassword(login, true);
                                    return userAuthenticationState;
                                }
                        }
                    }
                }
            }

            // Heslo je správné, ale vypršelo, jen aplikace si to pamatuje
            if (bPwdSaved && (userAuthenticationState == UserPasswordSecurity.UserAuthenticationStateEnum.PasswordIsExpired ||
                                userAuthenticationState == UserPasswordSecurity.UserAuthenticationStateEnum.OneShotPasswordExpired ||
                                userAuthenticationState == UserPasswordSecurity.UserAuthenticationStateEnum.OneShotPassword))
            {
                // A correct password whose state is expired, one-shot expired or a valid one-shot
                // is replaced by a random password in state 'R', so the matched password cannot be
                // used again. InvalidatePassword rereads _user, so its state changes after this
                // call.
                InvalidatePassword(login, false);
            }

            // Heslo je správné a aplikace to registruje
            if (bPwdSaved && (userAuthenticationState == UserPasswordSecurity.UserAuthenticationStateEnum.Validated ||
                                userAuthenticationState == UserPasswordSecurity.UserAuthenticationStateEnum.OneShotPassword))
            {
                // A correct validated or one-shot login clears the failed-attempt record and marks
                // the shared connection as logged in. A one-shot login does both, as well as the
                // rotation above.
                ResetLoginAttemptCounter();
                Connection.LoggedIn = true;
            }

            return userAuthenticationState;
        }

        /// <summary>
        /// Applies expiry rules to a password that has matched so far; it changes nothing when
        /// mbPwdIsValid is already false. It can downgrade the incoming state and sets the
        /// remaining-days fields as a side effect.
        /// </summary>
        UserPasswordSecurity.UserAuthenticationStateEnum EvaluatePasswordLifetime(UserPasswordSecurity.UserAuthenticationStateEnum userAuthenticationState)
        {
            // Expiry is checked only for a correct password, so a wrong password never reports
            // PasswordIsExpired.
            if (mbPwdIsValid)
            {
                // One shot password is in valid state
                if (_user.PasswordState == UserPasswordSecurity.UserPasswordStateEnum.TempPwdActivated)
                {
                    // A correct temporary password is reported as OneShotPassword unless a later
                    // check below overrides it.
                    userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.OneShotPassword;
                }

                // Expiry applies to time-limited passwords and to all temporary passwords; other
                // passwords never expire here.
                if (_user.UseTimeLimitedPwd ||
                     _user.PasswordState == UserPasswordSecurity.UserPasswordStateEnum.TempPwdActivated)
                {
                    if (pwdExpirTime.HasValue)
                    {
                        // Uses date parts only. For example, an expiry on the 12th checked on the
                        // 10th gives 2, shown as "pozítří". A past expiry date gives a negative
                        // number and no wording.
                        miRemainingDays = (pwdExpirTime.Value.Date - System.DateTime.Today).Days;
                        msExpirationDay = mfGetExpirationDayInWords();

                        // Uses the full date and time. A password expiring today at a later hour
                        // still works, with 0 remaining days.
                        if (System.DateTime.Now > pwdExpirTime)
                        {
                            mbPwdIsValid = false;
                            mbPwdIsExpired = true;

                            if (_user.PasswordState == UserPasswordSecurity.UserPasswordStateEnum.TempPwdActivated)
                            {
                                userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.OneShotPasswordExpired;
                                // For a type-0 user an expired one-shot password also counts as a
                                // failed attempt. AuthenticateUser uses that count to invalidate
                                // the password from the third time on.
                                if (_user.TypUziv == 0) //Administrator
                                {
                                    IncreaseLoginAttemptCounter();
                                }
                            }
                            else
                            {
                                userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.PasswordIsExpired;
                            }
                        }
                    }
                    else
                    {
                        // všechna hesla, které mají nastaven timelimitedpwd musí mít platná data v pwdexpirtime
                        if (_user.PasswordState == UserPasswordSecurity.UserPasswordStateEnum.TempPwdActivated)
                        {
                            // A temporary password without an expiry time is refused. A
                            // time-limited non-temporary password without one passes unchanged.
                            mbPwdIsValid = false;
                            userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.AuthenticationError;
                        }
                    }
                }
            }

            return userAuthenticationState;
        }

        /// <summary>
        /// Reads the user again and reports its stored password state. The expiry time is given out
        /// only for an active temporary password. An unknown login returns Default with no time. As
        /// a side effect it replaces _user and the cached counter, lock and expiry fields.
        /// </summary>
        public UserPasswordSecurity.UserPasswordStateEnum GetUserPasswordState(string login, out System.Nullable<DateTime> pwdExpirTime)
        {
            ReadUser(login);

            if (_user != null)
            {
                // For any other state the expiry is returned as null even if one is stored.
                if (_user.PasswordState == UserPasswordSecurity.UserPasswordStateEnum.TempPwdActivated)
                    pwdExpirTime = _user.PwdExpirTime;
                else
                    pwdExpirTime = null;
                return _user.PasswordState;
            }
            else
            {
                pwdExpirTime = null;
                return UserPasswordSecurity.UserPasswordStateEnum.Default;
            }
        }

        /// <summary>
        /// Every lookup replaces the cached user, and with it the values all the user-based
        /// properties report.
        /// </summary>
        private  void ReadUser(string login)
        {
            Data data = new Data();
            // The data layer returns null for an unknown login; the callers check _user for that.
            _user = data.GetUser(login);
            
            readAndRemenberUserSettings();
        }

        /// <summary>
        /// Same as the login overload, looking up by numeric id.
        /// </summary>
        private void ReadUser(int idLogin)
        {
            Data data = new Data();
            _user = data.GetUser(idLogin);

            readAndRemenberUserSettings();
        }

        /// <summary>
        /// The user most recently read by either ReadUser overload; most methods here read from it.
        /// </summary>
        private User _user = null;
        /// <summary>
        /// Copies the stored expiry, attempt count, last attempt and lock time into fields. On a
        /// failed lookup they are cleared, so a prior user's lock or count is not carried over to
        /// an unknown login.
        /// </summary>
        private void readAndRemenberUserSettings()
        {
            // Expiry, count, last attempt and lock are taken from the stored row.
            if (_user != null)
            {
                pwdExpirTime = _user.PwdExpirTime;
                miLoginAttemptCounter = _user.AttemptCounter;
                loginLastAttempt = _user.LastAttempt;
                pwdIsLockedTo = _user.LockedTo;
            }
            else
            {
                // No user: all four values go back to their empty defaults.
                pwdExpirTime = null;
                miLoginAttemptCounter = 0;
                loginLastAttempt = null;
                pwdIsLockedTo = null;
            }
        }

        /// <summary>
        /// Inicializace formu
        /// </summary>
        public UserPasswordRoutines()
        {
            // Starts every instance in an unverified, unlocked, not-expired state with no user
            // loaded.
            userAuthenticationState = UserPasswordSecurity.UserAuthenticationStateEnum.Unverified;

            mbPwdIsValid = false;
            mbJeDomenovyUcet = false;
            mbPwdIsExpired = false;
            mbPwdIsTemporarilyBlocked = false;

            pwdExpirTime = null;
            pwdIsLockedTo = null;

            loginLastAttempt = null;
            miLoginAttemptCounter = 0;
            // Uses the not-set marker so RemainingDays does not report a real count before any
            // expiry is computed.
            miRemainingDays = UserPasswordRoutines.PWD_REMAINING_DAYS_NOT_SET;
            msExpirationDay = string.Empty;

            // Empties the shared SMTP settings so PasswordEmailParamsConfigured starts false.
            mpClearSmtpMailSetting();
        }

        /// <summary>
        /// Turns RemainingDays into Czech wording for 0 to 7 days. Any other value, including
        /// negative days and PWD_REMAINING_DAYS_NOT_SET, gives an empty string.
        /// </summary>
        private string mfGetExpirationDayInWords()
        {
            string sExpDay = string.Empty;
            // Uses the value already stored in miRemainingDays, so it must be called after that
            // field is set.
            switch (miRemainingDays)
            {
                case 0: sExpDay = "dnes"; break;
                case 1: sExpDay = "zítra"; break;
                case 2: sExpDay = "pozítří"; break;
                case 3: sExpDay = "za 3 dny"; break;
                case 4: sExpDay = "za 4 dny"; break;
                case 5: sExpDay = "za 5 dní"; break;
                case 6: sExpDay = "za 6 dní"; break;
                case 7: sExpDay = "za týden"; break;
            }

            return sExpDay;
        }

        /// <summary>
        /// Změna uživatelského hesla. V procesu vrací chybová hlášení spíše technické povahy.
        /// </summary>
        public async Task<(bool ok, string alert)> ChangePassword(string login, string oldPassword, string newPassword)
        {
            // Autorizace operace se opírá o kontext aktuálního uživatele, zde je kontext jiný,
            // proto neměníme heslo pře tento proces
            UserPasswordSecurity userPwd = new UserPasswordSecurity();
            // ConfigureAwait(false) lets the rest of this method run without the caller's context,
            // so the instance state below may be updated on a pool thread.
            var result = await userPwd.ChangePassword(login, oldPassword, newPassword).ConfigureAwait(false);

            if (result.ok)
            {
                // After a successful change the user is reread, so expiry, counter and lock fields
                // reflect the new password.
                ReadUser(login);
                pwdFound = userPwd.PasswordFound;

                return (true, string.Empty);
            }
            else
            {
                // On failure the alert text from the password layer is passed through unchanged.
                pwdFound = false;
                return (false, result.alert);
            }
        }

        /// <summary>
        /// Zneplatnění uživatelského hesla. Slouží jako nástroj přihlášeného administrátora.
        /// </summary>
        public void InvalidatePassword(string admin,string password,string login,bool ErrorFlag = false)
        {
            UserPasswordSecurity uzivPwd = new UserPasswordSecurity();
            // The administrator must supply a valid password of their own. A wrong one is audited
            // under the administrator's name and thrown, before any authorisation check.
            if (!uzivPwd.LogIn(admin, password))
            {
                string chyba = "Zneplatnění hesla uživatele (" + login + "). Stav - chyba přihlášení správce.";
                UdalostFenixList.ZapisUdalostFenix(chyba, admin,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                throw new Exception(chyba);
            }

            // Authorisation check for an administrator acting on another user, using the
            // connection's current context.
            Connection.FenixUserAuthorisation("Zneplatnění hesla uživatele", Connection.actionUserAccessTypeEnum.AdminAndNotOneself, login);

            // With the default ErrorFlag of false, the password ends in state 'R'.
            InvalidatePassword(login, ErrorFlag);
        }

        /// <summary>
        /// Maps the flag to a stored state character: 'E' for a login error and 'R' otherwise.
        /// Callers in this class pass true after repeated failures and false when rotating a used
        /// password.
        /// </summary>
        internal void InvalidatePassword(string login, bool ErrorFlag = false)
        {
            // The character is handed unchanged to the password layer as the new state.
            char UZIV_PWD_STAV;
            if (ErrorFlag)
                UZIV_PWD_STAV = 'E'; // chyba pri prihlasovani
            else
                UZIV_PWD_STAV = 'R'; // odstavka

            InvalidatePassword(login, UZIV_PWD_STAV);
        }

        /// <summary>
        /// Replaces the stored password of the login with a random one in the given state, then
        /// rereads the user so this instance sees the new state and expiry.
        /// </summary>
        internal void InvalidatePassword(string login, char tempPwdActivated)
        {
            try
            {
                UserPasswordSecurity uzivPwd = new UserPasswordSecurity();

                // Writes the random password and the new state.
                uzivPwd.SetRandomPassword(login, tempPwdActivated);
                // Rereads the user so later checks in the same call see the new state.
                ReadUser(login);
                UdalostFenixList.ZapisUdalostFenix("Zápis zneplatněného hesla uživatele (" + login + ")" + (tempPwdActivated == 'E' ? " Stav - chyba přihlašování.":""), Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.Informace);
            }
            catch (Exception ex)
            {
                // A raw exception message is added to the user-facing text only for calls through
                // the COM interface. The full exception always goes to the trace log and is kept
                // as the inner exception.
                string errorMessage = string.Format("Chyba při zápisu zneplatněného hesla uživatele{0}!", '\u00A0');
                if (Connection.ThroughComInterfaceCalled)
                    errorMessage = InternalTools.AddErrorMessageRow(ex.Message, errorMessage);
                UdalostFenixList.ZapisUdalostFenixTrace("Chyba při zápisu zneplatněného hesla uživatele (" + login+ "):", ex, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                throw new Exception(errorMessage, ex);
            }
        }

        /// <summary>
        /// Renames a login after checking the administrator's password, the administrator's
        /// authorisation and that the new name is unique. It then invalidates the renamed account's
        /// password. Every failure throws, so the returned tuple is always (true, "").
        /// </summary>
        public (bool ok,string alert) RenameUserPassword(string admin, string password, string login, string newLogin)
        {
            // 1. over správce - heslem
            UserPasswordSecurity uzivPwd = new UserPasswordSecurity();
            // The administrator's password is checked before anything else; a failure is audited
            // and thrown.
            if (!uzivPwd.LogIn(admin, password))
            {
                string chyba = "Přejmenování loginu uživatele (" + login  + "). Stav - chyba přihlášení správce.";
                UdalostFenixList.ZapisUdalostFenix(chyba, admin, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                throw new Exception(chyba);
            }

            // 2. over oprávnění
            Connection.FenixUserAuthorisation("Přejmenování loginu uživatele", Connection.actionUserAccessTypeEnum.AdminAndNotOneself, login);

            // 3. over nove jmeno- unikatnost
            Data data = new Data();
            // Loads all users to check the new name before any change is made.
            List<User> userList = data.GetUsers();
            // The check uses ordinal, case-sensitive equality. A name that differs from an
            // existing one only in letter case passes, even though AuthenticateUser lowercases
            // logins.
            if (userList.Exists(u => u.LoginUziv == newLogin))
                throw new Exception($"Login \"{newLogin}\" již v číselníku existuje{'\u00A0'}!");

            // 4. zmen jmeno administratora-import a prejmenuj objekty v db
            try
            {
                // The data layer renames the login and the related database objects; any error is
                // audited and rethrown with a general message.
                data.RenameUserPassword(login, newLogin);
            }
            catch (Exception ex)
            {
                string chyba = "Chyba při pokusu o přejmenování loginu: " + ex.Message;
                UdalostFenixList.ZapisUdalostFenix("Přejmenování loginu uživatele. " + chyba, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                throw new Exception("Chyba při pokusu o přejmenování loginu\u00A0!", ex);
            }

            // invalidate uzivatelpwd on new login name
            InvalidatePassword(newLogin,'R');

            // The invalidation just above runs under the new name and puts the password in state
            // 'R', so the renamed user needs a new password before logging in normally.
            UdalostFenixList.ZapisUdalostFenix($"Přejmenování loginu uživatele. Úspěšné dokončení.", Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.Informace);
            return (true,string.Empty);
        }

        /// <summary>
        /// Načtení nastavení pravidel pro heslo
        /// </summary>
        internal void ReadSettings()
        {
            // Cached per instance: once loaded, the settings are not reread even if the database
            // changes.
            if (_uzivPwdTmrSettings != null)
                return;

            Data data = new Data();
            // The data layer fills its own uzivPwdTmrSettings field, which is then taken over
            // here.
            data.ReadUzivPwdTmrSettings();
            _uzivPwdTmrSettings = data.uzivPwdTmrSettings;
        }

        /// <summary>
        /// Null until the first ReadSettings call; every settings property calls ReadSettings
        /// first.
        /// </summary>
        private UzivPwdTmrSettings _uzivPwdTmrSettings = null;

        /// <summary>
        /// Načte nastavení pro zasílání jednorázového uživatelského hesla e-mailem
        /// </summary>
        internal bool ReadPwdSmtpMailSetting()
        {
            object o;
            string cmd = string.Empty;
            bool pwdSmtpMailSettingExists = false;

            // Clearing first means any early return leaves the settings empty rather than holding
            // a previous user's values.
            mpClearSmtpMailSetting();
            // The recipient is the loaded user's own email, trimmed. Without a loaded user there
            // is no recipient and the method returns false.
            if (_user != null)
                mSmtpMailSetting.Adresati = _user.Email.Trim(); // adresata bereme u jmena uživatele

            // Without a recipient the database is not queried at all.
            if (string.IsNullOrEmpty(mSmtpMailSetting.Adresati))
                return pwdSmtpMailSettingExists;

            try
            {
                // id_mail=-1,pro uživ.pwd je pevne dano
                cmd = "SELECT odesilatel, smtp_server, smtp_port, smtp_sitove_povereni, smtp_ssl, prihlasovaci_jmeno, prihlasovaci_heslo FROM sau_mail WHERE id_mail=?";

                using (OLEDBConn connFenix = new OLEDBConn(Connection.ConnectionString))
                {
                    connFenix.Open();

                    using (OleDbCommand comm = new OleDbCommand(cmd, connFenix))
                    {
                        // The mail row with id -1 is the one reserved for password emails.
                        comm.Parameters.Add(new OleDbParameter("@id_mail", OleDbType.Integer)).Value = -1;
                        using (OleDbDataReader read = comm.ExecuteReader())
                        {
                            // If several rows were returned, the last one read would win. If none
                            // is returned, the server stays empty and is handled below.
                            while (read.Read())
                            {
                                o = read[0]; mSmtpMailSetting.EmailFrom = Convert.ToString(o); // odesilatel
                                o = read[1]; mSmtpMailSetting.SmtpServer = Convert.ToString(o); // smtp_server
                                o = read[2]; mSmtpMailSetting.Port = Convert.ToInt16(o); // smtp_port
                                o = read[3]; mSmtpMailSetting.SmtpSitovePovereni = Convert.ToInt32(o); // smtp_sitove_povereni
                                o = read[4]; mSmtpMailSetting.UseSSL = Convert.ToBoolean(o); // smtp_ssl
                                o = read[5]; mSmtpMailSetting.Login = Convert.ToString(o); // prihlasovaci_jmeno
                                o = read[6]; mSmtpMailSetting.Pwd = Convert.ToString(o); // prihlasovaci_heslo
                            }
                        }
                    }
                }

                // A missing server clears everything, including the recipient, so the result is
                // false and PasswordEmailParamsConfigured is false.
                if (string.IsNullOrEmpty(mSmtpMailSetting.SmtpServer))
                {
                    mpClearSmtpMailSetting();
                }
                else
                {
                    pwdSmtpMailSettingExists = true;
                }
            }
            catch (Exception ex)
            {
                // Read or conversion errors are logged with a trace and rethrown. The raw message
                // is added to the visible text only for COM callers.
                string errorMessage = string.Format("Chyba načítání parametrů e-mailu pro zasílání jednorázového uživatelského hesla{0}!", '\u00A0');
                if (Connection.ThroughComInterfaceCalled)
                    errorMessage = InternalTools.AddErrorMessageRow(ex.Message, errorMessage);
                UdalostFenixList.ZapisUdalostFenixTrace("Chyba načítání parametrů e-mailu pro zasílání jednorázového uživatelského hesla: ", ex, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                throw new Exception(errorMessage, ex);
            }

            return pwdSmtpMailSettingExists;
        }

        /// <summary>
        /// Resets all ten mail fields, including the recipient. It runs from the constructor and
        /// before every read.
        /// </summary>
        private void mpClearSmtpMailSetting()
        {
            mSmtpMailSetting.EmailFrom = "";
            mSmtpMailSetting.Adresati = "";
            mSmtpMailSetting.SmtpServer = "";
            mSmtpMailSetting.Port = 0;
            mSmtpMailSetting.SmtpSitovePovereni = 0;
            mSmtpMailSetting.UseSSL = false;
            mSmtpMailSetting.Login = "";
            mSmtpMailSetting.Pwd = "";
            mSmtpMailSetting.UseOutlook = false;
            mSmtpMailSetting.CopyToSender = false;
        }

        /// <summary>
        /// Zaslání jednorázového hesla na zaslespecifikován pro uživatele
        /// </summary>
        public bool SendTempPwd(ILoginState token,string login)
        {
            // guard:
            ValidatePwdIncorrectLoginStateToken(token, login);

            // After the token guard, the action also needs the access check for this login with
            // the AdminOnly access type.
            Connection.FenixUserAuthorisation("Zapomenuté heslo - zaslání jednorázového hesla pro obnovení přístupu.", Connection.actionUserAccessTypeEnum.AdminOnly, login);
            UdalostFenixList.ZapisUdalostFenix("Režim \"Zapomenuté heslo\" pro uživatele \"" + login + "\"",
                                            Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.Informace);
            // Returns false without sending when no password-email setup exists; send failures
            // throw.
            return GenerTempPwd(login);
        }

        /// <summary>
        /// Opakované zaslání Jednorázového hesla pro přihlášení do Fénixu
        /// </summary>
        public bool SendNewTempPwd(ILoginState token, string login)
        {
            // guard:
            ValidateOneShotPwdLoginStateToken(token,login);

            // Only the token and user guard apply here; no separate authorisation call is made
            // before resending.
            UdalostFenixList.ZapisUdalostFenix("Žádost o opakované zaslání jednorázového hesla pro uživatele \"" + _user.LoginUziv + "\"",
                                            Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.Informace);
            return GenerTempPwd(login);
        }

        /// <summary>
        /// Creates a 16-character random password using upper case, lower case, digits and special
        /// characters. It stores the password as the user's temporary password and emails it with
        /// its expiry time. If the email fails, it invalidates the new password again and throws.
        /// It returns false, with nothing changed, when no mail setup exists.
        /// </summary>
        internal bool GenerTempPwd(string login)
        {
            string newTempPwd = string.Empty;
            // The settings are loaded first so the policy values are available to the rest of the
            // temporary-password handling.
            ReadSettings();

            // pokud nejsou nastaveny parametry pro zasílání jednorázového hesla, nelze použít mailovou notifikaci
            if (!ReadPwdSmtpMailSetting())
                return false;

            // This branch throws rather than returning false; it logs the missing SMTP parameters
            // as a general error first.
            if (string.IsNullOrEmpty(mSmtpMailSetting.SmtpServer))
            {
                string chyba = $"Nejsou nastavené parametry pro odesílání e-mailů, operaci zaslání jednorázového hesla nelze dokončit{'\u00A0'}!";
                UdalostFenixList.ZapisUdalostFenix(chyba, Connection.FxUzivatel,
                    UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                throw new Exception(chyba);
            }

            newTempPwd = UserPasswordSecurity.GenerateRandomPassword(16, useUpperCase: true, useLowerCase: true, useNumbers: true, useSpecialChars: true);
            // The previous state is kept so that a failed email can restore an error-flag user to
            // 'E' rather than 'R'.
            UserPasswordSecurity.UserPasswordStateEnum oldUserAuthenticationState = _user.PasswordState;
            // The third argument to SetTempPassword is true unless the last validation ended in
            // OneShotPasswordExpired, so whether a change is required depends on the preceding
            // ValidatePassword call.
            UserPasswordSecurity uzivPwd = new UserPasswordSecurity();

            /* jedna se o heslo pro obnovení zapomenuteho hesla, neni tedy nutne jeho nove zadavani */
            uzivPwd.SetTempPassword(_user.LoginUziv, newTempPwd, (userAuthenticationState != UserPasswordSecurity.UserAuthenticationStateEnum.OneShotPasswordExpired));

            // The reread picks up the expiry time the password layer stored with the temporary
            // password.
            ReadUser(_user.LoginUziv);

            UdalostFenixList.ZapisUdalostFenix("Vygenerováno jednorázové heslo pro uživatele \"" + _user.LoginUziv + "\"",
                Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.Informace);

            // posleme e-mail s jednorazovym heslem
            string emailError = string.Empty;
            // Value requires the reread user to carry an expiry time; the email quotes that exact
            // time.
            if (!mfSendTempPwdEMail(newTempPwd, _user.PwdExpirTime.Value, out emailError))
            {                
                // If the email cannot be sent, the new password is replaced by a random one, so no
                // unsent temporary password stays usable.
                InvalidatePassword(_user.LoginUziv,oldUserAuthenticationState == UserPasswordSecurity.UserPasswordStateEnum.ErrorFlag);
                throw new Exception(emailError);
            }

            return true;
        }

        /// <summary>
        /// Sends the one-shot password and its expiry to the single stored recipient using the
        /// in-memory SMTP settings. It returns false with errMsg filled on any failure instead of
        /// throwing.
        /// </summary>
        bool mfSendTempPwdEMail(string sTempPwd, DateTime dtPwdExpirTime, out string errMsg)
        {
            bool result = false;
            errMsg = string.Empty;
            SmtpMail smtpMail = new SmtpMail();
            try
            {
                smtpMail.Odesilatel = mSmtpMailSetting.EmailFrom;
                smtpMail.SmtpServer = mSmtpMailSetting.SmtpServer;
                // Port is narrowed to short for the mail component; the value was read with
                // Convert.ToInt16, so it fits.
                smtpMail.SmtpPort = (short)mSmtpMailSetting.Port;
                smtpMail.SmtpSsl = mSmtpMailSetting.UseSSL;
                smtpMail.PrihlasovaciJmeno = mSmtpMailSetting.Login;
                smtpMail.PrihlasovaciHeslo = mSmtpMailSetting.Pwd;

                smtpMail.VymazAdresaty();
                smtpMail.PridejAdresata(mSmtpMailSetting.Adresati);

                string subject = "Jednorázové heslo pro přihlášení do systému Helios Fenix";
                // The body contains the plain-text password. The expiry is printed as dd.MM.yyyy
                // HH:mm:ss with the invariant culture, so it does not change with the machine's
                // locale.
                string body = "Dobrý den, " + Environment.NewLine + Environment.NewLine +
                        "dovolujeme si Vás upozornit, že z důvodu ukončení platnosti Vašeho uživatelského hesla bylo vygenerováno nové jednorázové heslo pro přihlášení do systému Helios Fenix:" + Environment.NewLine + Environment.NewLine +
                        sTempPwd + Environment.NewLine + Environment.NewLine +
                        "Platnost tohoto jednorázového hesla vyprší přesně v " + dtPwdExpirTime.ToString("dd.MM.yyyy HH:mm:ss", System.Globalization.CultureInfo.InvariantCulture) +
                        ". Použijte prosím v co nejkratší době toto jednorázové heslo pro první přihlášení, při kterém si zvolíte svoje vlastní uživatelské heslo pro běžné přihlašování do\u00A0systému." + Environment.NewLine + Environment.NewLine + 
                        "Děkujeme" + Environment.NewLine + Environment.NewLine  + 
                        "Na tento e-mail prosím neodpovídejte, je zasílán automaticky.";

                // Any exception from building or sending is handled by the catch below.
                smtpMail.OdesliMail(body, subject);
                result = true;
            }
            catch (Exception ex)
            {
                errMsg = string.Format("Chyba při odesílání emailu pro zaslání jednorázového uživatelského hesla{0}!", '\u00A0');
                string emailErrorMsg = string.Empty;
                // When an inner exception exists, its message comes first. For example, "auth
                // failed -> send failed" shows the cause before the wrapper's text.
                if (ex.InnerException != null)
                {
                    emailErrorMsg = ex.InnerException.Message + " -> " + ex.Message;
                }
                else
                {
                    emailErrorMsg = ex.Message;
                }
                errMsg = InternalTools.AddErrorMessageRow(emailErrorMsg, errMsg);
                UdalostFenixList.ZapisUdalostFenixTrace("Chyba při odesílání emailu pro zaslání jednorázového uživatelského hesla: ", ex, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                // The failure is logged here; the caller decides whether to throw with errMsg.
                return false;
            
            }
           

            return result;
        }

        /// <summary>
        /// Lock end time, loaded from locked_to by readAndRemenberUserSettings and changed by the
        /// two methods below.
        /// </summary>
        DateTime? pwdIsLockedTo;

        /// <summary>
        /// Removes the temporary lock in memory and in the database row of the loaded user. It
        /// either returns true or throws, so callers never see false.
        /// </summary>
        bool ResetPwdTemporarilyBlock()
        {
            bool bResult = false;

            try
            {
                // Memory is cleared before the write; a database failure still leaves the
                // in-memory lock removed.
                pwdIsLockedTo = null;

                using (OLEDBConn connFenix = new OLEDBConn(Connection.ConnectionString))
                {
                    connFenix.Open();
                    using (OleDbCommand commandU = new OleDbCommand("UPDATE uziv_pwd_tmr SET locked_to=? WHERE id_uziv=?", connFenix))
                    {
                        // DBNull is passed explicitly so the column becomes NULL rather than a
                        // date.
                        commandU.Parameters.Add(new OleDbParameter("@locked_to", OleDbType.Date)).Value = System.DBNull.Value;
                        commandU.Parameters.Add(new OleDbParameter("@id_uziv", OleDbType.Integer)).Value = _user.IdUziv;
                        commandU.ExecuteNonQuery();
                    }
                }

                bResult = true;
            }
            catch (Exception ex)
            {
                string errorMessage = string.Format("Chyba při uvolňování dočasně zablokovaného uživatelského hesla{0}!", '\u00A0');
                if (Connection.ThroughComInterfaceCalled)
                    errorMessage = InternalTools.AddErrorMessageRow(ex.Message, errorMessage);
                UdalostFenixList.ZapisUdalostFenixTrace("Chyba při uvolňování dočasně zablokovaného uživatelského hesla: ", ex, Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.ObecnaChyba);
                throw new Exception(errorMessage, ex);
            }

            return bResult;
        }

        /// <summary>
        /// Locks the loaded user for nMinutes from now. For example, 5 minutes set at 10:00 locks
        /// until 10:05. The next ValidatePassword after 10:05 releases the lock.
        /// </summary>
        internal bool SetPwdTemporarilyBlock(int nMinutes)
        {
            bool bResult = false;
            // The lock end uses local time, matching the DateTime.Now comparison in
            // ValidatePassword.
            pwdIsLockedTo = DateTime.Now.AddMinutes(nMinutes);
            // The last-attempt time is set in memory only; this UPDATE writes just locked_to.
            loginLastAttempt=DateTime.Now;

            try
            {
                using (OLEDBConn connFenix = new OLEDBConn(Connection.ConnectionString))
                {
                    connFenix.Open();
                    // The lock is persisted so it also holds for other instances and later
                    // sessions that read the user again.
                    using (OleDbCommand commandU = new OleDbCommand("UPDATE uziv_pwd_tmr SET locked_to=? WHERE id_uziv=?", connFenix))
                    {
                        commandU.Parameters.Add(new OleDbParameter("@locked_to", OleDbType.Date)).Value = pwdIsLockedTo;
                        commandU.Parameters.Add(new OleDbParameter("@id_uziv", OleDbType.Integer)).Value = _user.IdUziv;
                        commandU.ExecuteNonQuery();
                    }
                }

                UdalostFenixList.ZapisUdalostFenix("Dočasně zablokován přístup pro uživatele \"" + _user.LoginUziv + "\"" +
                                            " na " + nMinutes.ToString() + " minut", Connection.FxUzivatel, UdalostFenixList.ZapisLogExInfo.Informace);

                bResult = true;
            }
            catch (Exception ex)
            {
                // Failures are wrapped without being logged, unlike the lock release.
                throw new Exception(string.Format("Chyba při nastavování parametrů uživatelského hesla{0}!", '\u00A0'), ex);
            }

            return bResult;
        }

        #endregion


        /// <summary>
        /// Guard for SendTempPwd. It requires _user to be the named login, a PwdIncorrectLoginState
        /// token (the one AuthenticateUser issues with a dialog after a wrong password) and, for
        /// timed tokens, an unexpired token.
        /// </summary>
        void ValidatePwdIncorrectLoginStateToken(ILoginState token, string login)
        {
            // check owner of token (cached by MainForm)
            ValidateUserForAction(login);

            // A null token is refused with the same generic message as a token of the wrong type.
            if (token == null)
                throw new System.InvalidOperationException("Neplatný kontext operace.");

            // check type of token
            if (!(token is PwdIncorrectLoginState))
                throw new System.InvalidOperationException("Neplatný kontext operace.");

            // check life of token
            ValidateTokenLifeTime(token);
        }

        /// <summary>
        /// Guard for SendNewTempPwd. It requires a OneShotPwdLoginState token, issued only after a
        /// successful one-shot login with a dialog, and the same user and lifetime checks.
        /// </summary>
        void ValidateOneShotPwdLoginStateToken(ILoginState token, string login)
        {
            // check owner of token (cached by MainForm)
            ValidateUserForAction(login);

            if (token == null)
                throw new System.InvalidOperationException("Neplatný kontext operace.");
            // check type of token
            if (!(token is OneShotPwdLoginState))
                throw new System.InvalidOperationException("Neplatný kontext operace."); ;

            // check life of token
            ValidateTokenLifeTime(token);
        }

        /// <summary>
        /// Ties the token-guarded action to the user loaded by the preceding authentication on this
        /// instance.
        /// </summary>
        private void ValidateUserForAction(string login)
        {
            if (_user == null)
                throw new System.InvalidOperationException("Neplatný uživatel.");

            // Compares with ordinal, case-sensitive equality against the stored login. A login
            // passed in another letter case is refused even if it names the same user.
            if (_user.LoginUziv!=login)
                throw new System.InvalidOperationException("Neplatný uživatel.");
        }

        /// <summary>
        /// Only tokens deriving from LoginState carry a creation time and lifetime. Other
        /// ILoginState implementations pass this check unchanged.
        /// </summary>
        private void ValidateTokenLifeTime(ILoginState token)
        {
            if (token is LoginState)
            {
                var state = (LoginState)token;

                // A lifetime of zero or less means the token never expires.
                if (state.Lifetime > 0)
                {
                    // Elapsed time is measured with UtcNow, so Created must hold a UTC time. For
                    // example, with a 5-minute lifetime, a token created at 10:00 UTC is refused
                    // after 10:05 UTC.
                    if ((DateTime.UtcNow - state.Created) > TimeSpan.FromMinutes(state.Lifetime))
                        throw new System.InvalidOperationException("Povolený časový rozsah operace vypršel.");
                }
            }
        }
    }
}

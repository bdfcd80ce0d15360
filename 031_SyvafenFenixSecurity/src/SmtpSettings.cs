/*
 * Loads mail-sending settings for the current Windows user from the registry into an object whose
 * properties can then be read or overwritten. The constructor runs LoadSettings, so a new instance
 * already holds the stored values. Calling LoadSettings again replaces anything set through the
 * properties. The stored password is kept encrypted and is turned back into plain text with
 * Sifrator.DecryptData while loading.
 */
using Microsoft.Win32;

namespace Syvafen.Fenix.Security
{
    /// <summary>
    /// Nastaveni uchovane v registrech - odkazy
    /// </summary>
    internal class SmtpSettings
    {
        internal const string MAIL_SUBKEY = @"Mail";

        /// <summary>
        /// This initializer does not survive construction: LoadSettings sets the field to false
        /// unless the registry value is exactly "1".
        /// </summary>
        private bool _UseOutlook = true;
        private string _SmtpServer = "";
        private int _Port = 25;
        private string _EmailFrom;
        private bool _CopyToSender;
        private bool _UseSSL;
        private string _Login = "";
        private string _Pwd = "";
        /// <summary>
        /// LoadSettings reads neither this field nor _SmtpSitovePovereni, so both keep their
        /// initial values unless they are set through their properties.
        /// </summary>
        private string _Adresati = "";
        private int _SmtpSitovePovereni;

        public SmtpSettings()
        {
            LoadSettings();
        }

        public bool UseOutlook
        {
            get { return _UseOutlook; }
            set { _UseOutlook = value; }
        }

        public bool CopyToSender
        {
            get { return _CopyToSender; }
            set { _CopyToSender = value; }
        }

        internal string SmtpServer
        {
            get { return _SmtpServer; }
            set { _SmtpServer = value; }
        }

        internal int Port
        {
            get { return _Port; }
            set { _Port = value; }
        }

        public string EmailFrom {
            get { return _EmailFrom; }
            set { _EmailFrom = value; }
        }

        internal bool UseSSL {
            get { return _UseSSL; }
            set { _UseSSL = value; }
        }

        internal string Login {
            get { return _Login; }
            set { _Login = value; } 
        }

        internal string Pwd {
            get { return _Pwd; }
            set { _Pwd = value; }
        }

        internal string Adresati {
            get { return _Adresati; }
            set { _Adresati = value; }
        }

        internal int SmtpSitovePovereni
        {
            get { return _SmtpSitovePovereni; }
            set { _SmtpSitovePovereni = value; }
        }

        #region internal methods

        internal void LoadSettings()
        {
            // Opens HKEY_CURRENT_USER, so each Windows user account sees its own settings.
            using (RegistryKey baseRegUser = RegistryKey.OpenBaseKey(RegistryHive.CurrentUser, RegistryView.Default))
            {
                // OpenSubKey returns null when the key is absent. Every read below uses ?., so a
                // missing key yields defaults instead of throwing: UseOutlook, UseSSL and
                // CopyToSender false, strings empty and port 25.
                using (RegistryKey subkeyMail = baseRegUser.OpenSubKey(DataProvider.FENIX_REGISTRY_FOLDER + @"\" + MAIL_SUBKEY))
                {
                    string strdata = string.Empty;

                    strdata = subkeyMail?.GetValue("UseOutlook")?.ToString();
                    // Only the exact text "1" means true; "true", "yes" and "0" all give false.
                    _UseOutlook = (!string.IsNullOrEmpty(strdata) && strdata == "1");
                    strdata = subkeyMail?.GetValue("EmailFrom")?.ToString();
                    _EmailFrom = (string.IsNullOrWhiteSpace(strdata) ? string.Empty : strdata);
                    strdata = subkeyMail?.GetValue("SmtpServer")?.ToString();
                    _SmtpServer = (string.IsNullOrWhiteSpace(strdata) ? string.Empty : strdata);
                    _Port = 25;
                    strdata = subkeyMail?.GetValue("Port")?.ToString();
                    int inormalizePortValue;
                    // For example "587" becomes 587, while "abc" or an empty value leaves the
                    // default 25.
                    if (!string.IsNullOrEmpty(strdata) && int.TryParse(strdata, out inormalizePortValue))
                    {
                        _Port = inormalizePortValue;
                    }
                    strdata = subkeyMail?.GetValue("UseSSL")?.ToString();
                    _UseSSL = (!string.IsNullOrEmpty(strdata) && strdata == "1");
                    strdata = subkeyMail?.GetValue("Login")?.ToString();
                    _Login = (string.IsNullOrWhiteSpace(strdata) ? string.Empty : strdata);
                    strdata = subkeyMail?.GetValue("Pwd")?.ToString();
                    _Pwd = (string.IsNullOrWhiteSpace(strdata) ? string.Empty : strdata);
                    // DecryptData returns an empty string when the stored text is not valid Base64
                    // or fails to decrypt, so a damaged value reads as no password.
                    if(!string.IsNullOrEmpty(_Pwd))
                    {
                        _Pwd = Sifrator.DecryptData(_Pwd);
                    }
                    strdata = subkeyMail?.GetValue("CopyToSender")?.ToString();
                    _CopyToSender = (!string.IsNullOrEmpty(strdata) && strdata == "1");
                }
            }
        }

        #endregion

    }
}

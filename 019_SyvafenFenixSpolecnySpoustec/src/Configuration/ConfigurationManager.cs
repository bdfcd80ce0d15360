using Syvafen.Fenix.SpolecnySpoustec.Configuration;
using System.Linq;
using System.Xml.Serialization;
using System.Configuration;
using System.IO;
using System.Text;
using System;
using Syvafen.Fenix.SpolecnySpoustec.Models.Shared;

namespace Syvafen.Fenix.SpolecnySpoustec.Configuration
{
    /// <summary>
    /// Třída nahrazující privátní metody z Helperu FenixHelper.ConfigurationManager (třída nebyla dostupná).
    /// </summary>
    internal static class ConfigurationManager
    {
        #region Konfigurační proměnné (Interní enum)

        /// <summary>
        /// Výčet s názvy XML zápisů pro nastavení klienta
        /// </summary>
        public enum ClientInstallConfigParamEnum
        {
            /// <summary>
            /// Konfigurační proměnná pro aktulní nainstalovanou verzi Syvafen Fenix.
            /// </summary>
            PackageBIN,
            /// <summary>
            /// Konfigurační proměnná pro verzi dostupnou ke stažení.
            /// </summary>
            NewVersion
        }

        #endregion

        #region Klíč pro šifrování konfiguračních tajemství (Hesla k databázi, hesla uživatelů apod.)
        private const string EncryptKey = "ENCRYPT-KEY-PLACEHOLDER";
        #endregion

        public static string ConvertFromHexPwd(string hexPwd)
        {
            if (string.IsNullOrEmpty(hexPwd))
            {
                return string.Empty;
            }
            //Skoro jako převod hexová hodnota na pole bytů, ale my navíc potřebujeme znát délku hesla proto bereme dvojice čísel
            int bytes = int.Parse(hexPwd.Substring(0, 2)); //první dva prvky složí pro získání počet znaků hesla
            hexPwd = hexPwd.Substring(2, bytes); // bereme pouze dle této délky
            var numBytes = Enumerable.Range(0, bytes).Where(x => x % 2 == 0).ToArray();
            var pwdBytes = numBytes.Select(x => Convert.ToByte(hexPwd.Substring(x, 2), 16)).ToArray();
            return Encoding.ASCII.GetString(pwdBytes);
        }

        public static string ConvertToHexPwd(string ascPwd)
        {
            var ba = Encoding.ASCII.GetBytes(ascPwd);
            var hex = new StringBuilder(ba.Length * 2);
            foreach (byte b in ba)
            {
                hex.AppendFormat("{0:x2}", b);
            }

            return (ba.Length * 2).ToString("D2") + hex.ToString().ToUpper();
        }

        public static string SimpleXorCrypt(string inputText)
        {
            int keyLen = EncryptKey.Length;
            int ivL;
            byte[] byx, byy;
            string temp, outstring = String.Empty;
            for (int j = 1; j <= inputText.Length; j++)
            {
                ivL = j % keyLen;
                if ((j % keyLen) == 0) ivL = ivL - (keyLen * -1);
                temp = EncryptKey.Substring(ivL - 1, 1);
                byx = System.Text.Encoding.ASCII.GetBytes(temp);
                temp = inputText.Substring(j - 1, 1);
                byy = System.Text.Encoding.ASCII.GetBytes(temp);
                byy[0] ^= byx[0];
                temp = System.Text.Encoding.ASCII.GetString(byy);
                outstring = outstring + temp;
            }
            return outstring;
        }

        /// <summary>
        /// Metoda provede načtení hodnoty a zpracování XML konfigurace klienta.
        /// </summary>
        public static ClientInstallConfig GetClientInstallConfiguration()
        {
            // Cesta ke konfiguračnímu souboru
            string configFile = Path.Combine(Globals.InstalledProductTargetPathFenix, @"BIN\NET\Syvafen.Fenix.UpdateService.Client.config");
            return ConfigurationSerializer.GetClientInstallConfiguration(configFile);
        }
    }
}

/*
 * Holds one Fenix user account: the login and description come from a data row, and the password
 * and account type are derived from the login.
 */
using System;
using System.Data;

using Syvafen.Core.Data;

namespace Syvafen.IDM.Data
{
    public class UzivatelFenix
    {
        public String Login { get; set; }
        public String Descr { get; set; }
        public String Password { get; set; }
        public UserType UsrType { get; set; }

        public UzivatelFenix() : base() { }

        public UzivatelFenix(DataRow dr) { FillObject(dr); }

        /// <summary>
        /// Naplní objekt daty z nastaveného řádku v tabulce databáze.
        /// </summary>
        /// <param name="dataRow">Datový řádek se záznamem objektu</param>
        private void FillObject(DataRow dataRow)
        {
            Login = Convert.ToString(dataRow["login_uziv"]).Trim();
            Descr = Convert.ToString(dataRow["popis_uziv"]).Trim();
            // Login is trimmed before this line, so the password lookup uses the trimmed login.
            Password = Core.Data.Crypto.GetHesloUzivatele(Login);
            // An account whose password equals its login is UserType.Default; any other password
            // gives UserType.Heslo.
            UsrType = (Login == Password) ? UserType.Default : UserType.Heslo;
        }

    }
}

using System;
using Syvafen.Core.Data;
using System.Data.OleDb;

namespace Syvafen.IDM.Data
{
	/// <summary>
	/// Tabulka m:n vazeb mezi uživateli a skupinami v Fenixu 1
	/// </summary>
	[DbTable("uzivsk")]
	public class Fenix1UzivSk : ClassDatabaseIO
    {
        #region Properties

        [DbColumn("id_uziv", false, false)]
        public int IdUzivatele { get; set; }

        [DbColumn("id_skup", true, false)]
        public int IdSkupiny { get; set; }

        /// <summary>
        /// Název skupiny
        /// </summary>
        public string NazevSkupiny
        {
            get
            {
                // Convert.ToString turns a null or DBNull value into an empty string instead of
                // throwing.
                return Convert.ToString(GetValueByColumnName("nazev_skup"));
            }
        }
        #endregion

        #region Constructors

        /// <summary>
        /// Konstruktor načtení všech skupin k uživateli, bez info o aplikaci
        /// </summary>
        public Fenix1UzivSk()
            : base(SQLConfig.enUloziste.Fenix1)
        { }

        /// <summary>
        /// Konstruktor načtení všech prvků uživatele v dané aplikaci
        /// </summary>
        public Fenix1UzivSk(String login, string prefApl)
            : base(SQLConfig.enUloziste.Fenix1)
        {
            // The login and application prefix are escaped before formatting. Rows are sorted by
            // group name, which is the first column.
            this.SqlCommand = string.Format("SELECT aplskup.nazev_skup, aplskup.id_skup, uzivsk.id_uziv FROM aplikace, aplskup,  uzivsk, uzivatel "
                                              + "WHERE aplikace.id_apl = aplskup.id_apl AND aplskup.id_skup = uzivsk.id_skup  AND uzivatel.id_uziv = uzivsk.id_uziv AND aplikace.prefix_apl= '{0}' AND uzivatel.login_uziv = '{1}' ORDER BY 1", EscapeSql(prefApl), EscapeSql(login));
        }
        #endregion

        #region Other Methods

        /// <summary>
        /// Doubles each apostrophe for a quoted SQL literal. A null is returned unchanged, and
        /// string.Format renders it as an empty string.
        /// </summary>
        private static string EscapeSql(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }

        #endregion
    }
}

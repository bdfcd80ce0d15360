/*
 * Maps uzivsel rows, which bind a user to items of an application's selection lists, each with a
 * lower bound, an upper bound and an ico. The parameterless constructor sets no query of its own.
 * The login/prefix constructor builds a join query, quotes both strings through EscapeSql and
 * registers the four grid columns.
 */
using System;
using Syvafen.Core.Data;
using System.Data.OleDb;

namespace Syvafen.IDM.Data
{
	/// <summary>
	/// Tabulka m:n mezi uživateli a členy číselníků
	/// </summary>
	[DbTable("uzivsel")]
	public class Fenix1UzivSel : ClassDatabaseIO
	{
        #region Properties
        [DbColumn("id_uzs", true, false)]
        public int IdUzs { get; set; }

        [DbColumn("id_uziv", false, false)]
        public int IdUzivatel { get; set; }

        [DbColumn("id_sel", false, false)]
        public int IdSel { get; set; }

        [DbColumn("dmez_uz", false, false)]
        public string DolniMez { get; set; }

        [DbColumn("hmez_uz", false, false)]
        public string HorniMez { get; set; }

        [DbColumn("ico", false, false)]
        public decimal Ico { get; set; }
                
        #endregion

		#region Constructors

		/// <summary>
		/// Konstruktor načtení všech prvků číselníků k uživateli
		/// </summary>
        public Fenix1UzivSel()
			: base(SQLConfig.enUloziste.Fenix1)
		{}
        
               /// <summary>
		/// Konstruktor načtení všech prvků číselníků k uživateli
		/// </summary>
        public Fenix1UzivSel(String login, string prefApl)
			: base(SQLConfig.enUloziste.Fenix1)
		{
			// The ORDER BY positions count over jmeno_sel followed by the uzivsel columns in their
			// table order, so what position 4 sorts by depends on how uzivsel is laid out.
			this.SqlCommand = string.Format("SELECT aplsel.jmeno_sel, uzivsel.* "
                                              + "FROM aplikace, aplsel, uzivatel, uzivsel "
                                              + "WHERE aplsel.id_sel = uzivsel.id_sel  and uzivsel.id_uziv = uzivatel.id_uziv AND  aplsel.id_apl = aplikace.id_apl AND  aplikace.prefix_apl='{0}' AND  uzivatel.login_uziv='{1}' "
                                              + "ORDER BY 4,1,2,3", EscapeSql(prefApl), EscapeSql(login));
            this.GridHeader = "Omezení:";
            this.ItemsToGrid.Add("jmeno_sel", new string[] { "Typ", "100" });
            this.ItemsToGrid.Add("dmez_uz", new string[] { "Od", "100","150" });
            this.ItemsToGrid.Add("hmez_uz", new string[] { "Do", "100","150" });
            this.ItemsToGrid.Add("ico",new string[] {"Ičo","100","150"});
        }

		#endregion

		#region Other Methods

        /// <summary>
        /// Doubles each single quote so the value stays inside its quoted literal: a'b becomes
        /// a''b. Null passes through unchanged, and string.Format writes it as empty text.
        /// </summary>
        private static string EscapeSql(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }
        
		#endregion
	}
}

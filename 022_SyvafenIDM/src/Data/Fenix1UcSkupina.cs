/*
 * Loads the owners (ico and organisation name) linked to one or several groups from the Fenix1
 * store, for display in a grid. Each constructor sets its own SELECT and then calls
 * PrepareListItems. That method registers the grid columns under the same aliases the queries
 * return: ico, naz_org, aktualni and nove.
 */
using System.Collections.Generic;
using System.Text;
using Syvafen.Core.Data;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Seznam majitelů přihlášeného uživatele dle skupiny majitelů
    /// </summary>
	[DbTable("uc_skupina")]
	public class Fenix1UcSkupina : ClassDatabaseIO
	{
		#region Properties

		[DbColumn("ico", false, false)]
		public decimal Ico { get; set; }
				
		#endregion

		#region Constructors

		/// <summary>
		/// Konstruktor načtení majitelů zadané skupiny.
		/// </summary>
		public Fenix1UcSkupina(int idSkupina)
			: base(SQLConfig.enUloziste.Fenix1)
		{
            //Načte majitele zadané skupiny
			this.SqlCommand = string.Format("SELECT distinct sk.ico AS ico, maj.naz_org AS naz_org, null as aktualni, null as nove "
                                              + "FROM uc_skupina sk INNER JOIN majitel maj ON maj.ico = sk.ico "
                                              + "WHERE skup_org1 = {0}", idSkupina);
            // The single-group query returns aktualni and nove as null, so its result still has
            // the four columns the grid entries expect.
            PrepareListItems();
		}

        public Fenix1UcSkupina(List<short> idSkupinaList, int idAplikace, int idUziv)
            : base(SQLConfig.enUloziste.Fenix1)
        {
            StringBuilder str = new StringBuilder();

            foreach (short skupId in idSkupinaList)
            {
                str.Append(skupId.ToString() + ",");
            }
            // Builds the IN list: groups {4, 7} give "4,7," and after trimming "4,7". An empty
            // list gives "0", so the SQL still reads IN (0).
            string ids = str.Length == 0 ? "0" : str.ToString().Substring(0, str.ToString().Length - 1); // odebrání poslední čárky 
            //Načte majitele zadaných skupin
            this.SqlCommand = string.Format("SELECT distinct sk.ico AS ico, maj.naz_org AS naz_org,  "
                                            + " CASE WHEN uziv.ico IS NOT NULL THEN 'X' ELSE '' END AS aktualni, "
                                            + " 'X' AS nove "
                                            + " FROM uc_skupina sk INNER JOIN majitel maj ON maj.ico = sk.ico "
                                            + " LEFT JOIN apl_maj_uziv uziv ON uziv.ico = maj.ico AND uziv.id_apl = {0} AND id_uziv = {1} "
                                            + " WHERE skup_org1 in ({2}) ORDER BY 2", idAplikace, idUziv, ids);
            // In the query just set, aktualni is 'X' only where apl_maj_uziv already links the
            // owner to this application and user. nove is 'X' on every row, and ORDER BY 2 sorts
            // by naz_org.
            PrepareListItems();
        }

        private void PrepareListItems()
        {
            this.ItemsToGrid.Add("ico", new string[] { "Ičo", "100", "100" });
            this.ItemsToGrid.Add("naz_org",new string[] {"Název","200"});
            this.ItemsToGrid.Add("aktualni", new string[] { "Aktuální", "70", "70" });
            this.ItemsToGrid.Add("nove", new string[] { "Nové", "70", "70" });
            this.GridHeader = "Majitelé";
        }
		#endregion
	}
}

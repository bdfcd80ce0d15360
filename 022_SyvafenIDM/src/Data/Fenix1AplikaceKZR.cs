using Syvafen.Core.Data;
using System;
using System.Data;
using System.Data.OleDb;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Třída pro seznam KZR ÚIR klienta. Obsahuje pouze základní operace pro tabulku Aplikace.
    /// </summary>
    [DbTable("aplikace")]
    public class Fenix1AplikaceKZR : ClassDatabaseIO
    {
        /// <summary>
        /// Konstruktor třídy dědící z Core.Data.ClassDatabaseIO. Podle poskytovatele připojení uložiště sestaví SQL dotaz do vlastnosti SqlCommand
        /// a nastaví sloupce zobrazované v mřížce.
        /// </summary>
        public Fenix1AplikaceKZR(decimal ico) : base(SQLConfig.enUloziste.SAUFenix1)
        {
            OleDbCommand cmd = DataConnector.GetInstance(SQLConfig.enUloziste.SAUFenix1).GetNewCommand();
            cmd.CommandType = CommandType.Text;

            // The provider name picks the SQL dialect. Oracle gets SUBSTR and no schema prefix;
            // other providers get Right and the fenix schema. Both branches must return the same
            // columns and the same module list.
            if (cmd.Connection.Provider.ToString().ToLower().IndexOf("oracle") >= 0)
                this.SqlCommand = string.Format("SELECT apl.prefix_apl, hodnota_par as kod_Ais FROM aplikace apl " +
                    "LEFT JOIN uc_param_ico par ON apl.prefix_apl = SUBSTR(par.NAZEV_PAR, -3, 3) and par.ico = {0} " +
                    "WHERE prefix_apl IN ('KDF', 'MAJ', 'MAT', 'POH', 'REN', 'ROB', 'UIR', 'VOL', 'VIL') ORDER BY prefix_apl", ico);
            else
                this.SqlCommand = string.Format("SELECT apl.prefix_apl, hodnota_par as kod_Ais FROM aplikace apl " +
                    "LEFT JOIN fenix.uc_param_ico par ON apl.prefix_apl = Right(nazev_par, 3) and par.ico = {0} " +
                    "WHERE prefix_apl IN ('KDF', 'MAJ', 'MAT', 'POH', 'REN', 'ROB', 'UIR', 'VOL', 'VIL') ORDER BY prefix_apl", ico);

            // Keys must match the column aliases in the query.
            this.ItemsToGrid.Add("prefix_apl", new string[] { "Úloha", "120", "130" });
            this.ItemsToGrid.Add("kod_Ais", new string[] { "Kód AIS", "100" });

            // Rows come from a join query, so the grid is read-only.
            this.IsEditable = false;
            this.GridHeader = "";
        }

    }
}

using System.Data.OleDb;

using Syvafen.Core.Data;

namespace Syvafen.IDM.Data
{
    /// <summary>
    /// Tabulka m:n mezi skupinami a funkcemi v II.
    /// </summary>
    [DbTable("skupfun")]
    public class Fenix1SkupFun : ClassDatabaseIO
    {
        #region Properties
        /// <summary>
        /// The query joins aplfun, so each row also carries the function's columns, such as
        /// str_popis_fun, which PopisFunkce reads.
        /// </summary>
        [DbColumn("id_skup", false, false)]
        public int IdSkupiny { get; set; }

        [DbColumn("id_fun", true, false)]
        public int IdFunkce { get; set; }

        /// <summary>
        /// Popis funkce 
        /// </summary>
        public string PopisFunkce
        {
            get
            {
                return GetValueByColumnName("str_popis_fun").ToString();
            }
        }
        #endregion

        #region Constructors
        /// <summary>
        /// Konstruktor zajistí načtení všech funkcí přiřazených ke skupinám
        /// </summary>
        public Fenix1SkupFun()
            : base(SQLConfig.enUloziste.Fenix1)
        {
            // Loads every group-function link together with its function row. The inner join drops
            // any link whose id_fun has no matching row in aplfun.
            this.SqlCommand = "SELECT sk.*, fun.* FROM skupfun sk INNER JOIN aplfun fun ON fun.id_fun = sk.id_fun";
        }
       
        /// <summary>
        /// Konstruktor zajistí načtení všech funkcí přiřazených k zadané skupině
        /// </summary>
        /// <param name="IdSkupiny">ID skupiny</param>
        public Fenix1SkupFun(int IdSkupiny)
            : base(SQLConfig.enUloziste.Fenix1)
        {
            // The filter limits the same join to the given group's rows.
            AddToFilter("id_skup", IdSkupiny.ToString());
            this.SqlCommand = "SELECT sk.*, fun.* FROM skupfun sk INNER JOIN aplfun fun ON fun.id_fun = sk.id_fun";
        }
        
        #endregion

        #region Other Methods
        /// <summary>
        /// Smaže všechny funkce z aktuální skupiny
        /// </summary>
        public bool Delete(int IdSkupiny)
        {
            DataConnector dc = DataConnector.GetInstance(_uloziste);

            OleDbCommand cmd = dc.GetNewCommand();

            cmd.CommandText = "DELETE FROM " + this.GetTableName() +
                              " WHERE id_skup = " + IdSkupiny.ToString();

            // This returns true when the delete ran, whatever the number of rows removed,
            // including none.
            return dc.ExecuteNonQuery(cmd) >= 0;
        }
        #endregion
    }
}

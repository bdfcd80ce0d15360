using Syvafen.Fenix.SpolecneKlient.Data;
using Syvafen.Fenix.Users.Data.PermissionsDataSetTableAdapters;

namespace Syvafen.Fenix.Users.Data
{
    /// <summary>
    /// Loads the user tables from the connected database and saves the rows added or deleted
    /// since, in one transaction.
    /// </summary>
    public partial class PermissionsDataSet
    {
        private Database database;

        public PermissionsDataSet(Database database) : this()
        {
            this.database = database;
        }

        public void FillAll()
        {
            foreach (System.Data.DataTable table in Tables)
            {
                new PermissionsTableAdapter(database, table).Fill();
            }
        }

        public void Save()
        {
            using (TransactionRequirement transaction = database.Transaction.RequireTransaction())
            {
                foreach (System.Data.DataTable table in Tables)
                {
                    new PermissionsTableAdapter(database, table).Update();
                }
                transaction.Commit();
            }
            AcceptChanges();
        }
    }
}

using Syvafen.Fenix.SpolecneKlient.Data;

namespace Syvafen.Fenix.Users.Data
{
    /// <summary>
    /// Gives the next free key of a table column (the highest stored key plus one).
    /// </summary>
    public class TableKeyGenerator
    {
        public virtual int SelectNewKey(string tableName, string columnName)
        {
            return Connector.Database.SelectNewId(tableName, columnName);
        }
    }
}

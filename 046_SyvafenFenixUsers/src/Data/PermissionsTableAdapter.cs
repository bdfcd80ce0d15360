using System;
using System.Data;
using System.Data.OleDb;
using System.Linq;
using Syvafen.Fenix.SpolecneKlient.Data;

namespace Syvafen.Fenix.Users.Data.PermissionsDataSetTableAdapters
{
    /// <summary>
    /// Reads one table of PermissionsDataSet (its columns only) and writes its added and deleted
    /// rows, keyed by the table's primary key.
    /// </summary>
    public class PermissionsTableAdapter
    {
        private Database database;
        private DataTable table;

        public void Fill()
        {
            DataTable stored = database.ExecuteQuery("SELECT " + columnList(table.Columns.Cast<DataColumn>()) + " FROM " + table.TableName);
            table.BeginLoadData();
            foreach (DataRow row in stored.Rows)
            {
                object[] values = table.Columns.Cast<DataColumn>()
                    .Select(column => row.IsNull(column.ColumnName) ? DBNull.Value : Convert.ChangeType(row[column.ColumnName], column.DataType))
                    .ToArray();
                table.LoadDataRow(values, true);
            }
            table.EndLoadData();
        }

        public void Update()
        {
            foreach (DataRow row in table.Rows)
            {
                if (row.RowState == DataRowState.Deleted)
                {
                    execute(BuildDeleteSql(table), table.PrimaryKey.Select(column => row[column, DataRowVersion.Original]));
                }
                else if (row.RowState == DataRowState.Added)
                {
                    execute(BuildInsertSql(table), table.Columns.Cast<DataColumn>().Select(column => row[column]));
                }
            }
        }

        public static string BuildDeleteSql(DataTable table)
        {
            return "DELETE FROM " + table.TableName + " WHERE " + string.Join(" AND ", table.PrimaryKey.Select(column => column.ColumnName + " = ?"));
        }

        public static string BuildInsertSql(DataTable table)
        {
            return "INSERT INTO " + table.TableName + " (" + columnList(table.Columns.Cast<DataColumn>()) + ") VALUES ("
                + string.Join(", ", table.Columns.Cast<DataColumn>().Select(column => "?")) + ")";
        }

        private static string columnList(System.Collections.Generic.IEnumerable<DataColumn> columns)
        {
            return string.Join(", ", columns.Select(column => column.ColumnName));
        }

        private void execute(string sql, System.Collections.Generic.IEnumerable<object> values)
        {
            OleDbCommand command = database.CreateCommand(sql);
            foreach (object value in values)
            {
                command.Parameters.AddWithValue("?", value);
            }
            database.ExecuteNonQuery(command);
        }

        public PermissionsTableAdapter(Database database, DataTable table)
        {
            this.database = database;
            this.table = table;
        }
    }
}

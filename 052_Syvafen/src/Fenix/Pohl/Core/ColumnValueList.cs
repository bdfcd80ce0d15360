/*
 * Keeps an ordered list of column/value pairs and turns it into SQL fragments for INSERT and
 * UPDATE. Values are set by column name, filled by position from a data record, and read back
 * through each item's ValueToSql, so the list order decides how columns and values line up.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Poh;

namespace Syvafen.Fenix.Pohl.Core
{
    /// <summary>
    /// Seznam ColumnValue objektu používaný pro vkládání dat do databáze
    /// </summary>
    internal class ColumnValueList : List<ColumnValue>
    {
        internal const string ItemsSeparator = ", ";

        internal T GetValue<T>(string columnName)
        {
            return GetColumn(columnName).GetValue<T>();
        }

        internal void SetValue<T>(string columnName, T value)
        {
            var column = GetColumn(columnName);
            if (column == null)
            {
                throw new PohlException("V seznamu sloupců nebyl nalezen sloupec {0}.", columnName);
            }

            // The test is on the type argument's name, so only calls made with T as string get the
            // Oracle rule; a string passed as object is stored as given.
            if (typeof(T).Name.ToUpper().Equals("String".ToUpper()))
            {
                var server = CPohServer.DbServer();
                var technology = server.DatTypDatabaze();
                if (technology == CDbServer.enTypDatabaze.enTypDatabaze_Oracle ||
                    technology == CDbServer.enTypDatabaze.enTypDatabaze_OdbcOra)
                {
                    // Oracle treats an empty string as NULL, so null or empty text is stored there
                    // as a single space.
                    if (value == null || string.IsNullOrEmpty(value.ToString()))
                    {
                        column.Value = " ";
                    }
                    else
                    {
                        column.Value = value;
                    }
                }
                else
                {
                    column.Value = value;
                }
            }
            else
            {
                column.Value = value;
            }
        }

        private ColumnValue GetColumn(string columnName)
        {
            // Matching is exact and case-sensitive; with duplicate names the first entry wins, and
            // an unknown name gives null.
            return this.FirstOrDefault(item => item.ColumnName.Equals(columnName));
        }

        internal bool ContainColumn(string columnName)
        {
            return this.Any(x => x.ColumnName.Equals(columnName));
        }

        internal string GetSqlColumns()
        {
            var columns = this.Select(item => item.ColumnName).ToList();
            return string.Join(ItemsSeparator, columns);
        }

        internal string GetSqlValues()
        {
            // Values come out in the same order as GetSqlColumns, so the two strings pair up
            // position by position in an INSERT.
            var values = this.Select(item => item.ValueToSql).ToList();
            return string.Join(ItemsSeparator, values);
        }

        /// <summary>
        /// Vrací část SQL updatu UPDATE zkosID,... SET ColumnName = Value
        /// např: cislo_lide = 10000036, cislo_org = 0, ...
        /// </summary>
        internal string GetSqlUpdatePart()
        {
            var values = this.Select(item => string.Format("{0} = {1}", item.ColumnName, item.ValueToSql)).ToList();
            return string.Join(ItemsSeparator, values);
        }

        internal void FillDataFromRecord(IDataRecord data)
        {
            // Fields are matched by position, not by name: the list needs at least FieldCount
            // entries, ordered like the record's columns, or the List indexer throws.
            for (int i = 0; i < data.FieldCount; i++)
            {
                this[i].Value = data[i];
            }
        }
    }
}

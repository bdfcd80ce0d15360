/*
 * Dumps every row of one table from the chosen store into a UTF-8 file of INSERT statements, one
 * per line. A GO line follows every 500 rows, the batch separator ScriptExecutor splits on.
 * GenerateInsertForRow renders each row's values as SQL literals according to column type.
 */
namespace Syvafen.Core.Data.Scripting
{
    using System.Collections.Generic;
    using System.Data;
    using System.Data.OleDb;
    using System.IO;
    using System.Text;

    public static class ScriptGenerator
    {
        public static FileInfo GenerateInserts(string vystupniSoubor, SQLConfig.enUloziste uloziste, string tabulka)
        {
            DataConnector dc = DataConnector.GetInstance(uloziste);

            // GetBytes emits no byte-order mark, so the file starts directly with the first
            // statement.
            UTF8Encoding enc = new UTF8Encoding();

            var outFile = new FileInfo(vystupniSoubor);

            int cnt = 0;
            if (outFile.Exists)
            {
                outFile.Delete();
            }

            using (var outFileStream = outFile.Create())
            {
                var cmd = dc.GetNewCommand();
                // GetData loads the whole table before any line is written.
                cmd.CommandText = "select * from " + tabulka;
                foreach (DataRow row in dc.GetData(cmd).Rows)
                {
                    cnt++;
                    string text = GenerateInsertForRow(row, tabulka) + System.Environment.NewLine;
                    byte[] content = enc.GetBytes(text);

                    outFileStream.Write(content, 0, content.Length);

                    // A GO line follows rows 500, 1000 and so on; a final partial batch gets no
                    // trailing GO, and an empty table gives an empty file.
                    if (cnt == 500)
                    {
                        cnt = 0;
                        var goRadek = enc.GetBytes(string.Format("GO{0}", System.Environment.NewLine));
                        outFileStream.Write(goRadek, 0, goRadek.Length);
                    }

                }
            }

            return outFile;
        }

        /// <summary>
        /// Builds one statement from the columns in table order. For example, id Int32 7, name
        /// String it's and active Boolean true give: insert into T (id, name, active) values (7,
        /// 'it''s', -1). Any other column type, such as Int16 or Guid, throws
        /// InvalidOperationException.
        /// </summary>
        private static string GenerateInsertForRow(DataRow row, string tabName)
        {
            List<string> columns = new List<string>();
            List<string> values = new List<string>();
            int i = -1;
            foreach (DataColumn column in row.Table.Columns)
            {
                i++;
                columns.Add(column.ColumnName);

                switch (column.DataType.FullName)
                {
                    case "System.Int32":
                    case "System.Decimal":
                        // Int32 and Decimal both go through decimal and are formatted with the
                        // invariant culture, so 2.5 is written with a dot rather than a comma.
                        decimal? intVal = DAKonverze.ToDecimal(row.ItemArray[i]);
                        if (intVal != null)
                        {
                            values.Add(intVal.Value.ToString(System.Globalization.CultureInfo.InvariantCulture));
                        }
                        else
                        {
                            values.Add("Null");
                        }
                        break;
                    case "System.Boolean":
                        if (row.ItemArray[i] == System.DBNull.Value)
                        {
                            values.Add("Null");
                        }
                        else if ((bool)row.ItemArray[i])
                        {
                            // A true value is written as -1 and false as 0; a DBNull is written
                            // as Null.
                            values.Add("-1");
                        }
                        else
                        {
                            values.Add("0");
                        }
                        break;
                    case "System.DateTime":
                        var dtVal = DAKonverze.ToDateTime(row.ItemArray[i]);
                        if (dtVal != null)
                        {
                            // Milliseconds are padded to three digits, so 7 ms becomes .007, and
                            // style 112 makes the server read the date part as yyyyMMdd.
                            values.Add("Convert(DateTime, '" + dtVal.Value.ToString("yyyyMMdd HH:mm:ss.") + dtVal.Value.Millisecond.ToString("000") + "', 112)");
                        }
                        else
                        {
                            values.Add("Null");
                        }
                        break;
                    case "System.String":
                        string strVal = DAKonverze.ToString(row.ItemArray[i]);
                        if (strVal != null)
                        {
                            values.Add(string.Format("'{0}'", strVal.Replace("'", "''")));
                        }
                        else
                        {
                            // A null string is written as SQL NULL.
                            values.Add("Null");
                        }
                        break;
                    default:
                        throw new System.InvalidOperationException(string.Format("Neznámý datový typ {0}", column.DataType.FullName));
                }
            }

            return string.Format("insert into {0} ({1}) values ({2})", tabName, string.Join(", ", columns), string.Join(", ", values));


        }
    }
}

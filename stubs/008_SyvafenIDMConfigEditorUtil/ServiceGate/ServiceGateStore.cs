// Stand-in for the host ERP's application server behind ServiceGate: it can't be had, so the records are kept in a
// local file (a DataSet in XML). One table per class ("c<class number>", key cislo_subjektu, plus reference, nazev and
// one column per attribute or relation), slave rows in "s<class number>", function calls with their parameters in "functions". A
// query-select reads "SELECT [DISTINCT] [TOP n] columns FROM table [JOIN table ON (a.x=b.y)] [WHERE condition] [ORDER BY columns]" from
// any tables in the file (e.g. "lcs.organizace").
// No business rules of the ERP.
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using Lcs.ServiceGateAdapter;
using Noris.WS.ServiceGate;

namespace Noris.Clients.ServiceGate
{
    internal class ServiceGateStore
    {
        private readonly string _path;
        private readonly DataSet _data = new DataSet("ServiceGate");

        public ServiceGateStore(string path)
        {
            _path = path;
            if (File.Exists(path)) _data.ReadXml(path, XmlReadMode.ReadSchema);
        }

        public object Answer(object request)
        {
            switch (request)
            {
                case InsertUpdateRequest iu: return Save(new InsertUpdateResponse(), InsertUpdate(iu, new InsertUpdateResponse()));
                case DeleteRequest del: return Save(new DeleteResponse(), Delete(del, new DeleteResponse()));
                case RetrieveRequest ret: return Retrieve(ret);
                case RunFunctionRequest run: return Save(new RunFunctionResponse(), RunFunction(run, new RunFunctionResponse()));
                case QuerySelectRequest q: return new QuerySelectResponse { Table = Query(q.SelectCommand) };
                case BrowseRequest b: return Browse(b);
            }
            throw new NotSupportedException(request.GetType().Name);
        }

        private T Save<T>(T unused, T response) where T : RecordsResponse
        {
            if (response.State == ResponseState.Success) _data.WriteXml(_path, XmlWriteMode.WriteSchema);
            return response;
        }

        private DataTable Table(string name)
        {
            var t = _data.Tables[name];
            if (t != null) return t;
            t = _data.Tables.Add(name);
            t.Columns.Add("cislo_subjektu", typeof(int));
            return t;
        }

        private static void Set(DataRow row, string column, object value)
        {
            if (value is DataRecord r) value = r.RecordNumber;
            else if (value is DataRecord[] a) value = a.Length > 0 ? a[0].RecordNumber : null;
            if (!row.Table.Columns.Contains(column)) row.Table.Columns.Add(column, typeof(string));
            row[column] = value == null ? DBNull.Value : Convert.ToString(value, System.Globalization.CultureInfo.InvariantCulture);
        }

        private static DataRow Find(DataTable t, int number) =>
            t.Rows.Cast<DataRow>().FirstOrDefault(r => (int)r["cislo_subjektu"] == number);

        private RecordsResponse InsertUpdate(InsertUpdateRequest request, InsertUpdateResponse response)
        {
            foreach (var record in request.Records)
            {
                var t = Table("c" + record.ClassId);
                var row = record.RecordNumber > 0 ? Find(t, record.RecordNumber) : null;
                if (row == null && record.RecordNumber <= 0 && record.Reference != null && t.Columns.Contains("reference"))
                    row = t.Rows.Cast<DataRow>().FirstOrDefault(r => r["reference"].ToString() == record.Reference);
                if (row == null && request.Action == InsertUpdateAction.Update && record.RecordNumber > 0)
                    return Fail(response, "Záznam " + record.ClassId + "/" + record.RecordNumber + " neexistuje.");
                if (row == null)
                {
                    row = t.NewRow();
                    row["cislo_subjektu"] = t.Rows.Count == 0 ? 1 : t.Rows.Cast<DataRow>().Max(r => (int)r["cislo_subjektu"]) + 1;
                    t.Rows.Add(row);
                }
                if (record.Reference != null) Set(row, "reference", record.Reference.ToString());
                if (record.Name != null) Set(row, "nazev", record.Name.ToString());
                foreach (var a in record.Master.Attributes) Set(row, a.Key, a.Value);
                foreach (var r in record.Master.Relations) Set(row, r.Key, r.Value);
                var number = (int)row["cislo_subjektu"];
                if (record.Slaves != null)
                    foreach (var slave in record.Slaves)
                    {
                        var s = Table("s" + record.ClassId).NewRow();
                        s.Table.Rows.Add(s);
                        Set(s, "master", number);
                        foreach (var a in slave.Attributes) Set(s, a.Key, a.Value);
                        foreach (var r in slave.Relations) Set(s, r.Key, r.Value);
                    }
                response.Records.Add(new DataRecord(record.ClassId, number) { Reference = record.Reference, Name = record.Name });
            }
            return response;
        }

        private static RecordsResponse Fail(RecordsResponse response, string message)
        {
            response.State = ResponseState.Error;
            try { throw new InvalidOperationException(message); } catch (InvalidOperationException ex) { response.Error = ex; }
            response.Records.Clear();
            return response;
        }

        private RecordsResponse Delete(DeleteRequest request, DeleteResponse response)
        {
            foreach (var record in request.Records)
            {
                var row = _data.Tables["c" + record.ClassId] == null ? null : Find(_data.Tables["c" + record.ClassId], record.RecordNumber);
                if (row == null) return Fail(response, "Záznam " + record.ClassId + "/" + record.RecordNumber + " neexistuje.");
                row.Table.Rows.Remove(row);
                response.Records.Add(record);
            }
            return response;
        }

        private RetrieveResponse Retrieve(RetrieveRequest request)
        {
            var response = new RetrieveResponse();
            var t = _data.Tables["c" + request.Record.ClassId];
            var row = t == null ? null : Find(t, request.Record.RecordNumber);
            if (row == null) { Fail(response, "Záznam " + request.Record.ClassId + "/" + request.Record.RecordNumber + " neexistuje."); return response; }
            var record = new DataRecord(request.Record.ClassId, request.Record.RecordNumber);
            foreach (DataColumn c in t.Columns) record.Master.Attributes[c.ColumnName] = row[c];
            if (t.Columns.Contains("reference")) record.Reference = row["reference"].ToString();
            if (t.Columns.Contains("nazev")) record.Name = row["nazev"].ToString();
            response.Records.Add(record);
            return response;
        }

        private RecordsResponse RunFunction(RunFunctionRequest request, RunFunctionResponse response)
        {
            var row = Table("functions").NewRow();
            row.Table.Rows.Add(row);
            row["cislo_subjektu"] = row.Table.Rows.Count;
            Set(row, "function", request.Function?.Number);
            Set(row, "records", string.Join(";", request.Records.Select(r => r.ClassId + "/" + r.RecordNumber)));
            foreach (var p in request.Params.SingleRow) Set(row, p.Key, p.Value);
            response.Records.AddRange(request.Records);
            return response;
        }

        private BrowseResponse Browse(BrowseRequest request)
        {
            var conditions = new List<KeyValuePair<string, CompareCondition>>();
            if (request.RowFilter != null) conditions.AddRange(request.RowFilter.FilterItems.Select(i => new KeyValuePair<string, CompareCondition>(i.Column, i.Condition)));
            if (request.Filter?.Definition != null) conditions.AddRange(request.Filter.Definition.Conditions);
            var filter = string.Join(" AND ", conditions.Select(c => "[" + c.Key + "] = '" + Convert.ToString(c.Value.Value).Replace("'", "''") + "'"));
            var response = new BrowseResponse();
            response.Data.MainTable = Select(Table("c" + request.ClassId), "*", filter, null);
            return response;
        }

        private static readonly Regex SelectPattern = new Regex(
            @"^\s*SELECT\s+(?<distinct>DISTINCT\s+)?(TOP\s+(?<top>\d+)\s+)?(?<cols>.+?)\s+FROM\s+(?<from>.+?)(\s+WHERE\s+(?<where>.+?))?(\s+ORDER\s+BY\s+(?<order>.+?))?\s*;?\s*$",
            RegexOptions.IgnoreCase | RegexOptions.Singleline);
        private static readonly Regex JoinPattern = new Regex(
            @"^\s*(?:(?:LEFT|INNER)\s+)?JOIN\s+(?<table>[\w.]+)(?:\s+(?:AS\s+)?(?<alias>(?!ON\b)\w+))?\s+ON\s*(?<on>\(?[\w.]+\s*=\s*[\w.]+\)?)", RegexOptions.IgnoreCase);
        private static readonly Regex TablePattern = new Regex(
            @"^\s*(?<table>[\w.]+)(?:\s+(?:AS\s+)?(?<alias>(?!(?:LEFT|INNER|JOIN)\b)\w+))?", RegexOptions.IgnoreCase);

        /// <summary>
        /// A select over one table or over tables joined on equal columns ("a JOIN b ON (a.x=b.y)"); each column is
        /// named "alias.column" and, where no earlier table has it, "column". The condition and the order take
        /// DataColumn expression syntax (=, &lt;&gt;, AND, OR, LIKE, IN, IS NULL); the columns may be renamed with AS.
        /// </summary>
        private DataTable Query(string sql)
        {
            var m = SelectPattern.Match(sql ?? "");
            if (!m.Success) throw new NotSupportedException("Dotaz není podporován: " + sql);
            var from = m.Groups["from"].Value;
            var first = TablePattern.Match(from);
            var joined = new DataTable();
            var rows = new List<object[]>();
            var aliases = new List<KeyValuePair<string, DataTable>> { new KeyValuePair<string, DataTable>(Alias(first), Source(first.Groups["table"].Value)) };
            var ons = new List<string>();
            for (var rest = from.Substring(first.Length); rest.Trim().Length > 0;)
            {
                var j = JoinPattern.Match(rest);
                if (!j.Success) throw new NotSupportedException("Dotaz není podporován: " + sql);
                aliases.Add(new KeyValuePair<string, DataTable>(Alias(j), Source(j.Groups["table"].Value)));
                ons.Add(j.Groups["on"].Value.Trim('(', ')', ' '));
                rest = rest.Substring(j.Length);
            }
            foreach (var a in aliases)
                foreach (DataColumn c in a.Value.Columns) joined.Columns.Add(a.Key + "." + c.ColumnName, c.DataType);
            var tuples = FirstRows(aliases[0].Value);
            for (var i = 1; i < aliases.Count; i++)
            {
                var sides = ons[i - 1].Split('=').Select(x => x.Trim()).ToArray();
                var next = new List<DataRow[]>();
                foreach (var t in tuples)
                    foreach (DataRow r in aliases[i].Value.Rows)
                    {
                        var candidate = t.Concat(new[] { r }).ToArray();
                        if (Equals(Value(aliases, candidate, sides[0])?.ToString(), Value(aliases, candidate, sides[1])?.ToString())) next.Add(candidate);
                    }
                tuples = next;
            }
            foreach (var t in tuples) joined.Rows.Add(t.SelectMany(r => r.ItemArray).ToArray());
            foreach (DataColumn c in joined.Columns.Cast<DataColumn>().ToList())
            {
                var bare = c.ColumnName.Substring(c.ColumnName.LastIndexOf('.') + 1);
                if (!joined.Columns.Contains(bare)) joined.Columns.Add(bare, c.DataType, "[" + c.ColumnName + "]");
            }
            string Brackets(string e) => e == null ? null : Regex.Replace(e, @"\b(\w+)\.(\w+)\b", "[$1.$2]");
            var selected = joined.Select(m.Groups["where"].Success ? Brackets(m.Groups["where"].Value) : null, m.Groups["order"].Success ? Brackets(m.Groups["order"].Value) : null);
            var result = new DataTable();
            var columns = m.Groups["cols"].Value.Trim() == "*" ? joined.Columns.Cast<DataColumn>().Where(c => c.Expression == "" ).Select(c => c.ColumnName + " AS " + c.ColumnName.Substring(c.ColumnName.LastIndexOf('.') + 1)).ToArray() : m.Groups["cols"].Value.Split(',');
            var sources = new List<string>();
            foreach (var col in columns)
            {
                var parts = Regex.Split(col.Trim(), @"\s+AS\s+", RegexOptions.IgnoreCase);
                var name = parts.Length > 1 ? parts[1].Trim() : parts[0].Substring(parts[0].LastIndexOf('.') + 1);
                if (!joined.Columns.Contains(parts[0].Trim())) throw new NotSupportedException("Sloupec " + parts[0] + " není podporován.");
                result.Columns.Add(result.Columns.Contains(name) ? name + result.Columns.Count : name, joined.Columns[parts[0].Trim()].DataType);
                sources.Add(parts[0].Trim());
            }
            foreach (var r in selected.Take(m.Groups["top"].Success ? int.Parse(m.Groups["top"].Value) : int.MaxValue)) result.Rows.Add(sources.Select(c => r[c]).ToArray());
            return m.Groups["distinct"].Success ? new DataView(result).ToTable(true, result.Columns.Cast<DataColumn>().Select(c => c.ColumnName).ToArray()) : result;
        }

        private static List<DataRow[]> FirstRows(DataTable t) => t.Rows.Cast<DataRow>().Select(r => new[] { r }).ToList();

        private static string Alias(Match m) => m.Groups["alias"].Success ? m.Groups["alias"].Value : m.Groups["table"].Value;

        private DataTable Source(string name) => _data.Tables[name] ?? throw new InvalidOperationException("Tabulka " + name + " neexistuje.");

        private static object Value(List<KeyValuePair<string, DataTable>> aliases, DataRow[] rows, string column)
        {
            var dot = column.LastIndexOf('.');
            for (var i = 0; i < rows.Length; i++)
                if ((dot < 0 || aliases[i].Key == column.Substring(0, dot)) && rows[i].Table.Columns.Contains(column.Substring(dot + 1)))
                    return rows[i][column.Substring(dot + 1)];
            return null;
        }

        private static DataTable Select(DataTable table, string columns, string where, string order)
        {
            var rows = table.Select(string.IsNullOrWhiteSpace(where) ? null : where, order);
            var result = table.Clone();
            foreach (var r in rows) result.ImportRow(r);
            if (columns.Trim() == "*") return result;
            var names = columns.Split(',').Select(c => Regex.Replace(c.Trim(), @"^\w+\.", "")).ToArray();
            return new DataView(result).ToTable(false, names);
        }
    }
}

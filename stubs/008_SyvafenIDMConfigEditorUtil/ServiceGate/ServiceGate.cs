// Stand-in for the host ERP's ServiceGate client (the application server that the ERP's data is reached through):
// that server can't be had, so this is a plain stand-in. The requests keep what the caller puts in them; the
// sign-in reports that no application server answers, and a request sent anyway fails the same way.
// A file: address stands for a local application server whose records are kept in that file (a DataSet in XML):
// insert/update, delete, retrieve, run function, browse and simple query-selects work on it, with no business rules
// of the ERP (ServiceGateStore.cs).
using System;
using System.Collections.Generic;
using System.Data;

namespace Noris.WS.ServiceGate
{
    public class KeyDataItemList : List<string>
    {
        public KeyDataItemList(params string[] items) : base(items) { }
        public KeyDataItemList(KeyDataItemPresets preset) : base(new[] { preset.ToString() }) { }
    }

    public class IdentifierSettings
    {
        public KeyDataItemList KeyDataItems { get; set; }
    }

    public class DataRecordPart
    {
        public Dictionary<string, object> Attributes { get; } = new AttributeItemList();
        public void SetAttribute(string name, object value) { Attributes[name] = value; }
        public void SetAttribute(string name, object value, bool setNull) { Attributes[name] = value; }
        public RelationItemList Relations { get; } = new RelationItemList();
        /// <summary>Relation by name or number; the last argument is the related record (or records).</summary>
        public void SetRelation(object relation, params object[] args) { Relations[relation.ToString()] = args[args.Length - 1]; }
    }

    public class DataRecord
    {
        public int ClassId { get; set; }
        public int FolderId { get; set; }
        public int RecordNumber { get; set; }
        public DataRecordPart Master { get; } = new DataRecordPart();
        public IdentifierSettings IdentifierSettings { get; } = new IdentifierSettings();
        public DataRecord() { }
        public DataRecord(int classId, int recordNumber) { ClassId = classId; RecordNumber = recordNumber; }
        public RecordReference Reference { get; set; }
        public RecordName Name { get; set; }
        public SlaveDataRowList Slaves { get; set; }
    }

    public class RecordReference
    {
        private readonly string _value;
        public RecordReference(string value) { _value = value; }
        public static implicit operator RecordReference(string value) => value == null ? null : new RecordReference(value);
        public static implicit operator string(RecordReference reference) => reference?._value;
        public override string ToString() => _value;
    }

    public class RecordName
    {
        private readonly string _value;
        public RecordName(string value) { _value = value; }
        public static implicit operator RecordName(string value) => value == null ? null : new RecordName(value);
        public static implicit operator string(RecordName name) => name?._value;
        public override string ToString() => _value;
    }

    public class AttributeItemList : Dictionary<string, object> { }
    public class RelationItemList : Dictionary<string, object> { }
    public enum RelationItemSide { First, Left, Right }
    public enum KeyDataItemPresets { KlicDefaultni }
    public enum ResponseState { Success, Error }

    public class SlaveDataRow : DataRecordPart
    {
        public int RowOrdinalNumber { get; set; }
    }

    public class SlaveDataRowList : List<SlaveDataRow> { }

    public class DataRecordList : List<DataRecord>
    {
        public void Add(int classId, int recordNumber) { Add(new DataRecord(classId, recordNumber)); }
        public void Add(int recordNumber) { Add(new DataRecord(0, recordNumber)); }
    }

    public class FunctionIdentification
    {
        public FunctionIdentification(int number) { Number = number; }
        public int Number { get; }
    }

    public class FunctionParamRow : Dictionary<string, object>
    {
        public void SetItem(string name, object value) { this[name] = value; }
    }

    public class FunctionParams
    {
        public FunctionParamRow SingleRow { get; } = new FunctionParamRow();
    }

        public class RunFunctionResponse : RecordsResponse { }

    /// <summary>Runs an ERP function on the given records.</summary>
    public class RunFunctionRequest
    {
        public FunctionIdentification Function { get; set; }
        public DataRecordList Records { get; } = new DataRecordList();
        public FunctionParams Params { get; } = new FunctionParams();
        public RunFunctionResponse Process(Noris.Clients.ServiceGate.ServiceGateConnector sgc) => sgc.Answer<RunFunctionResponse>(this);
    }

    public class RetrieveResponse : RecordsResponse { }

    /// <summary>Reads one record with its attributes and relations.</summary>
    public class RetrieveRequest
    {
        public RetrieveRequest(DataRecord record) { Record = record; }
        public DataRecord Record { get; }
        public RetrieveResponse Process(Noris.Clients.ServiceGate.ServiceGateConnector sgc) => sgc.Answer<RetrieveResponse>(this);
    }

    public enum InsertUpdateAction { Insert, InsertAlways, InsertForceNew, Update, Upsert, InsertOrUpdate, Create }
    public enum QuerySelectResultType { Values, OutputResultSetsOnly, DataTable, Table, FillDataTable }

    public class RecordsResponse
    {
        public List<DataRecord> Records { get; } = new List<DataRecord>();
        public ResponseState State { get; set; }
        public Exception Error { get; set; }
    }

    public class InsertUpdateResponse : RecordsResponse { }
    public class DeleteResponse : RecordsResponse { }

    public class QuerySelectResponse
    {
        public DataTable Table { get; internal set; } = new DataTable();
    }

    public class InsertUpdateRequest
    {
        public InsertUpdateRequest() { }
        public InsertUpdateRequest(DataRecord record) { Records.Add(record); }
        public InsertUpdateAction Action { get; set; }
        public List<DataRecord> Records { get; } = new List<DataRecord>();
        public InsertUpdateResponse Process(Noris.Clients.ServiceGate.ServiceGateConnector sgc) => sgc.Answer<InsertUpdateResponse>(this);
    }

    public class DeleteRequest
    {
        public List<DataRecord> Records { get; } = new List<DataRecord>();
        public DeleteResponse Process(Noris.Clients.ServiceGate.ServiceGateConnector sgc) => sgc.Answer<DeleteResponse>(this);
    }

    public class QuerySelectRequest
    {
        public string SelectCommand { get; set; }
        public QuerySelectResultType ResultType { get; set; }
        public QuerySelectResponse Process(Noris.Clients.ServiceGate.ServiceGateConnector sgc) => sgc.Answer<QuerySelectResponse>(this);
        public T Process<T>(Noris.Clients.ServiceGate.ServiceGateConnector sgc) where T : class => Process(sgc) as T;
    }
}

namespace Noris.Clients.ServiceGate
{
    /// <summary>Sign-in data: database profile, user and password.</summary>
    public class LogOnInfo
    {
        public LogOnInfo(string dbProfile, string login, string password) { DbProfile = dbProfile; Login = login; Password = password; }
        public string DbProfile { get; }
        public string Login { get; }
        public string Password { get; }
    }

    /// <summary>The connection to the ERP application server at the given address.</summary>
    public class ServiceGateConnector
    {
        private ServiceGateConnector(Uri url) { Url = url; }

        public Uri Url { get; }

        public static ServiceGateConnector Create(Uri url) => new ServiceGateConnector(url);

        public void LogOn(LogOnInfo logOnInfo) { if (!Url.IsFile) Send(logOnInfo); }

        public void LogOff() { }

        /// <summary>A file: address answers from the records kept in that file; any other address has no server.</summary>
        internal T Answer<T>(object request) where T : class
        {
            if (!Url.IsFile) Send(request);
            return (T)new ServiceGateStore(Url.LocalPath).Answer(request);
        }

        internal void Send(object request)
        {
            throw new InvalidOperationException("Aplikační server ServiceGate (" + Url + ") není k dispozici.");
        }
    }

    /// <summary>Signs in for the requests made inside the scope.</summary>
    public class LogOnScope : IDisposable
    {
        public LogOnScope(ServiceGateConnector sgc, LogOnInfo logonInfo) { Connector = sgc; }
        public ServiceGateConnector Connector { get; }
        public void Dispose() { }
    }
}

namespace Lcs.ServiceGateAdapter
{
    using Noris.Clients.ServiceGate;

    public enum BrowseLookupType { NoCodeLookups, Standard }
    public enum CompareOperator { Equal }

    public class CompareCondition
    {
        public CompareCondition(CompareOperator op, object value) { Operator = op; Value = value; }
        public CompareOperator Operator { get; }
        public object Value { get; }
    }

    public class FilterDefinition
    {
        public FilterDefinition(int classId) { ClassId = classId; }
        public int ClassId { get; }
        public Dictionary<string, CompareCondition> Conditions { get; } = new Dictionary<string, CompareCondition>();
        public void AddConditionOnRelation(string column, CompareCondition condition) { Conditions[column] = condition; }
    }

    public class Filter
    {
        public FilterDefinition Definition { get; set; }
    }

    public class BrowseBounds
    {
        public int LowerBound { get; set; }
        public int UpperBound { get; set; }
    }

    public class RowFilterItem
    {
        public RowFilterItem(string column, CompareCondition condition) { Column = column; Condition = condition; }
        public string Column { get; }
        public CompareCondition Condition { get; }
    }

    public class RowFilter
    {
        public List<RowFilterItem> FilterItems { get; } = new List<RowFilterItem>();
    }

    public class BrowseData
    {
        public DataTable MainTable { get; internal set; } = new DataTable();
    }

    public class BrowseResponse
    {
        public BrowseData Data { get; } = new BrowseData();
    }

    /// <summary>Reads the rows of a class that pass the filter.</summary>
    public class BrowseRequest
    {
        public BrowseRequest(int classId, BrowseLookupType lookupType) { ClassId = classId; }
        public int ClassId { get; }
        public Filter Filter { get; set; }
        public RowFilter RowFilter { get; set; }
        public BrowseBounds Bounds { get; } = new BrowseBounds();
        public BrowseResponse Process(ServiceGateConnector sgc) => sgc.Answer<BrowseResponse>(this);
    }
}

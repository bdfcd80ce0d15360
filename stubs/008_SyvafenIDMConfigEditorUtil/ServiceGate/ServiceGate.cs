// Stand-in for the host ERP's ServiceGate client (the application server that the ERP's data is reached through):
// that server can't be had, so this is a plain stand-in. The requests keep what the caller puts in them; the
// sign-in reports that no application server answers, and a request sent anyway fails the same way.
using System;
using System.Collections.Generic;
using System.Data;

namespace Noris.WS.ServiceGate
{
    public class KeyDataItemList : List<string>
    {
        public KeyDataItemList(params string[] items) : base(items) { }
    }

    public class IdentifierSettings
    {
        public KeyDataItemList KeyDataItems { get; set; }
    }

    public class DataRecordPart
    {
        public Dictionary<string, object> Attributes { get; } = new Dictionary<string, object>();
        public void SetAttribute(string name, object value) { Attributes[name] = value; }
    }

    public class DataRecord
    {
        public int ClassId { get; set; }
        public int FolderId { get; set; }
        public int RecordNumber { get; set; }
        public DataRecordPart Master { get; } = new DataRecordPart();
        public IdentifierSettings IdentifierSettings { get; } = new IdentifierSettings();
    }

    public enum InsertUpdateAction { Insert, InsertAlways, InsertForceNew, Update }
    public enum QuerySelectResultType { Values, OutputResultSetsOnly }

    public class RecordsResponse
    {
        public List<DataRecord> Records { get; } = new List<DataRecord>();
    }

    public class InsertUpdateResponse : RecordsResponse { }
    public class DeleteResponse : RecordsResponse { }

    public class QuerySelectResponse
    {
        public DataTable Table { get; } = new DataTable();
    }

    public class InsertUpdateRequest
    {
        public InsertUpdateAction Action { get; set; }
        public List<DataRecord> Records { get; } = new List<DataRecord>();
        public InsertUpdateResponse Process(Noris.Clients.ServiceGate.ServiceGateConnector sgc) { sgc.Send(this); return null; }
    }

    public class DeleteRequest
    {
        public List<DataRecord> Records { get; } = new List<DataRecord>();
        public DeleteResponse Process(Noris.Clients.ServiceGate.ServiceGateConnector sgc) { sgc.Send(this); return null; }
    }

    public class QuerySelectRequest
    {
        public string SelectCommand { get; set; }
        public QuerySelectResultType ResultType { get; set; }
        public QuerySelectResponse Process(Noris.Clients.ServiceGate.ServiceGateConnector sgc) { sgc.Send(this); return null; }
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

        public void LogOn(LogOnInfo logOnInfo) => Send(logOnInfo);

        public void LogOff() { }

        internal void Send(object request)
        {
            throw new InvalidOperationException("Aplikační server ServiceGate (" + Url + ") není k dispozici.");
        }
    }

    /// <summary>Signs in for the requests made inside the scope.</summary>
    public class LogOnScope : IDisposable
    {
        public LogOnScope(ServiceGateConnector sgc, LogOnInfo logonInfo) { }
        public void Dispose() { }
    }
}

namespace Lcs.ServiceGateAdapter
{
    using Noris.Clients.ServiceGate;

    public enum BrowseLookupType { NoCodeLookups }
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

    public class BrowseData
    {
        public DataTable MainTable { get; } = new DataTable();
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
        public BrowseResponse Process(ServiceGateConnector sgc) { sgc.Send(this); return null; }
    }
}

// Stand-in for the vendor's ASOL.FenixAvaConnector.Contracts.Exceptions and Pathoschild.Http.FluentClient's
// ApiException (not served): exception types that 053 throws or catches.
using System;
using System.Net;
using System.Net.Http;

namespace ASOL.FenixAvaConnector.Contracts.Exceptions
{
    public class LicenseException : Exception
    {
        public LicenseException(string message) : base(message) { }
    }

    public class FileNotFoundException : Exception
    {
        public FileNotFoundException(string message) : base(message) { }
    }

    public class UserNotFoundException : Exception { public UserNotFoundException(string message) : base(message) { } }
    public class DBException : Exception { public DBException(string message) : base(message) { } }
    public class DocumentNotFoundException : Exception { public DocumentNotFoundException(string message) : base(message) { } }
    public class FolderNotFoundException : Exception { public FolderNotFoundException(string message) : base(message) { } }
    public class InvalidConfigException : Exception { public InvalidConfigException(string message) : base(message) { } }
    public class MissingMandantCodeException : Exception { public MissingMandantCodeException(string message) : base(message) { } }
    public class SubjectNotFoundException : Exception { public SubjectNotFoundException(string message) : base(message) { } }
    public class DispatchNotFoundException : Exception { public DispatchNotFoundException(string message) : base(message) { } }

    /// <summary>The JSON error body the connector service sends with an error status.</summary>
    public class ExceptionResponse
    {
        public string ExceptionType { get; set; }
        public string Error { get; set; }
    }
}

namespace Pathoschild.Http.Client
{
    /// <summary>An HTTP call that came back with an error status.</summary>
    public class ApiException : Exception
    {
        public ApiException(HttpResponseMessage response, string message) : base(message)
        {
            ResponseMessage = response;
            Status = response.StatusCode;
        }

        public HttpResponseMessage ResponseMessage { get; }
        public HttpStatusCode Status { get; }
    }
}

/*
 * Defines a base exception for this namespace and a subtype for records that were not found. Every
 * constructor forwards to Exception. Only the overloads that take arguments format the message
 * with string.Format.
 */
using System;

namespace Syvafen.Fenix.Pohl
{
    public class PohlException : Exception
    {
        public PohlException(string message) : base(message) { }

        /// <summary>
        /// The message is a composite format string, so ("Record {0} missing", 5) gives "Record 5
        /// missing"; a call with only a message binds to the plain overload and is not formatted.
        /// </summary>
        public PohlException(string message
            , params object[] argsMessage)
            : base(string.Format(message, argsMessage)) { }

        public PohlException(string message, Exception innerException) : base(message, innerException) { }

        public PohlException(string message
            , Exception innerException
            , params object[] argsMessage)
            : base(string.Format(message, argsMessage), innerException) { }
    }

    public class RecordNotFoundException : PohlException
    {
        public RecordNotFoundException(string message) : base(message) { }

        public RecordNotFoundException(string message
            , params object[] argsMessage)
            : base(message, argsMessage) { }

        public RecordNotFoundException(string message, Exception innerException) : base(message, innerException) { }

        public RecordNotFoundException(string message
            , Exception innerException
            , params object[] argsMessage)
            : base(message, innerException, argsMessage) { }
    }
}

/*
 * A COM-visible result object holding a state, a short message and a longer description; it starts
 * as Ok with empty texts, and FillWithException turns it into an error record.
 */
using System;
using System.Runtime.Serialization;
using System.ServiceModel;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Cuzk
{
    [ComVisible(true)]
    [Guid("1FB79775-82F3-4EA4-994B-287EC4BAE99F")]
    [ClassInterface(ClassInterfaceType.AutoDual)]
    public class COMResult
    {
        private string _message;
        private EnResultState _resultState;
        

        private string _description;
       
      
        [DataMember]
        public string Description
        {
            get { return _description; }
            set { _description = value; }
        }

        [DataMember]
        public string Message
        {
            get { return _message; }
            set { _message = value; }
        }

        /// <summary>
        /// COM callers read the state as its integer value, because the enum-typed State property
        /// is internal.
        /// </summary>
        public int ResultState { get { return (int)_resultState; } }

        [DataMember]
        internal EnResultState State
        {
            get { return _resultState; }
            set { _resultState = value; }
        }

        [OperationContract]
        internal void FillWithException(Exception e)
        {
            this.State = EnResultState.UnspeciffiedError;
            this.Message = e.Message;
            // Description keeps the full ToString text, including the exception type and stack
            // trace, while Message holds only the exception's own message.
            this.Description  = e.ToString();
        }

        public COMResult()
        {
            this.State = EnResultState.Ok;
            this.Message = string.Empty;
            this.Description = string.Empty;
        }
    }
}

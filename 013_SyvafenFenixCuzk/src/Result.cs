/*
 * A sealed result record with a state and two texts that default to empty. Unlike COMResult, it
 * starts Undefined, and FillWithException sets an error state with the exception's message and
 * full text.
 */
using System;
using System.ServiceModel;
using System.Runtime.Serialization;

namespace Syvafen.Fenix.Cuzk
{
    public sealed class Result
    {
        [DataMember]
        public EnResultState State { get; set; }

        [DataMember]
        public string Description { get; set; } = "";

        [DataMember]
        public string Message { get; set; } = "";

        [OperationContract]
        internal void FillWithException(Exception e)
        {
            State = EnResultState.UnspeciffiedError;
            Message = e.Message;
            Description = e.ToString();
            
        }
        public Result()
        {
            State = EnResultState.Undefined;
        }
    }
  
}

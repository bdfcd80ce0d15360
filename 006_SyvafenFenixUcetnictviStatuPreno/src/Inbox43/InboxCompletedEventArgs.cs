/*
 * Completion arguments for an asynchronous Inbox call. They keep the raw result array and expose
 * its first entry as an EnvelopeType.
 */
using System;
using System.ComponentModel;

namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox43
{
    [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
    [global::System.Diagnostics.DebuggerStepThroughAttribute()]
    [global::System.ComponentModel.DesignerCategoryAttribute("code")]
    public class InboxCompletedEventArgs : AsyncCompletedEventArgs
    {

        private object[] results;

        internal InboxCompletedEventArgs(object[] results, Exception exception, bool cancelled, object userState) :
                base(exception, cancelled, userState)
        {
            this.results = results;
        }

        public EnvelopeType Envelope
        {
            get
            {
                // Throws the stored exception if the call failed, or InvalidOperationException if
                // it was cancelled, before indexing results.
                this.RaiseExceptionIfNecessary();
                return ((EnvelopeType)(this.results[0]));
            }
        }
    }
}

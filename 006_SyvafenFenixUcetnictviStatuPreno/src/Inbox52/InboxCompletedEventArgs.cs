namespace Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.Inbox52 {
    using System;
    using System.Web.Services.Protocols;
    using System.Web.Services;
    using System.Diagnostics;
    using System.ComponentModel;

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    public partial class InboxCompletedEventArgs : System.ComponentModel.AsyncCompletedEventArgs {
        private object[] results;
        
        internal InboxCompletedEventArgs(object[] results, System.Exception exception, bool cancelled, object userState) : 
                base(exception, cancelled, userState) {
            this.results = results;
        }
        
        public EnvelopeType Envelope {
            get {
                this.RaiseExceptionIfNecessary();
                return ((EnvelopeType)(this.results[0]));
            }
        }
    }
}

namespace Syvafen.KZR.ISZR.AiseoCtiAifo2 {
    using System.Web.Services;
    using System.Web.Services.Protocols;
    using System.Xml.Serialization;

    
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
    public delegate void IszrAiseoCtiAifo2CompletedEventHandler(object sender, IszrAiseoCtiAifo2CompletedEventArgs e);
}

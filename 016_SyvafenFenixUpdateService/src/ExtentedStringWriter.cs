namespace Syvafen.Fenix.UpdateService
{
    using System.IO;
    using System.Text;

    /// <summary>
    /// Třída definijící předaný encoding pro StringWriter
    /// </summary>
    public sealed class ExtentedStringWriter : StringWriter
    {
        /// <summary>
        /// The base StringWriter reports UTF-16. Overriding Encoding changes only what writers such
        /// as XmlSerializer declare, not how the text is stored.
        /// </summary>
        private readonly Encoding stringWriterEncoding;

        /// <summary>
        /// Konstruktor třídy, inicializuje StringWriter s desiredEncoding
        /// </summary>
        /// <param name="builder">StringBuilder pro StringWriter</param>
        /// <param name="desiredEncoding">Požadované kódování</param>
        public ExtentedStringWriter(StringBuilder builder, Encoding desiredEncoding) : base(builder) { stringWriterEncoding = desiredEncoding; }

        /// <summary>
        /// Get encoding přiřazený do konstruktoru
        /// </summary>
        public override Encoding Encoding { get { return stringWriterEncoding; } }
    }
}

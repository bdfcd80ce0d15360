using Syvafen.Fenix.SpolecnySpoustec.Models.Abstracts;

namespace Syvafen.Fenix.SpolecnySpoustec.Models
{
    /// <summary>
    /// Any Fenix module exe: it is started with the session's connection file as its argument.
    /// </summary>
    public class UniversalModul : Aplikace
    {
        private readonly bool _withConnectionFile;

        public UniversalModul(string modulName, string exePath, string modulLongName, double height, double width, string connectionFile, bool withConnectionFile)
            : base(modulName, exePath, modulLongName, height, width, connectionFile)
        {
            _withConnectionFile = withConnectionFile;
        }

        protected override string Arguments => _withConnectionFile && !string.IsNullOrEmpty(ConnectionFile) ? "\"" + ConnectionFile + "\"" : "";
    }
}

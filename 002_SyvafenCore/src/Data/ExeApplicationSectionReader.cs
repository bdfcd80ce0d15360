/*
 * Adapts a System.Configuration.Configuration to IConfigSectionReader, so each named section
 * lookup goes to the wrapped configuration.
 */
using System.Configuration;

namespace Syvafen.Core.Data {
    internal class ExeApplicationSectionReader : IConfigSectionReader {
        private System.Configuration.Configuration configuration;

        public object GetSection(string name) {
            return configuration.GetSection(name);
        }

        public ExeApplicationSectionReader(System.Configuration.Configuration reader) {
            configuration = reader;
        }
    }
}

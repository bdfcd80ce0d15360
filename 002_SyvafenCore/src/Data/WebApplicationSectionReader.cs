/*
 * Reads configuration sections for a web application by passing the name to
 * WebConfigurationManager.GetSection.
 */
namespace Syvafen.Core.Data
{
    using System.Web;
    using System.Web.UI;
    using System.Web.Configuration;

    internal class WebApplicationSectionReader: IConfigSectionReader
    {
        public object GetSection(string name)
        {
            return WebConfigurationManager.GetSection(name);
        }
    }
}

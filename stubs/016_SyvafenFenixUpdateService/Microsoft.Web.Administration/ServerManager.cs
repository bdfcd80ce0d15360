// Stand-in for Microsoft.Web.Administration (IIS 7+ administration API), which is Windows only and not
// served by NuGet. Only what 016_SyvafenFenixUpdateService calls: the sites of the IIS configuration
// file applicationHost.config and the application pool of each of their applications.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;

namespace Microsoft.Web.Administration
{
    public class ServerManager
    {
        private readonly string configPath;

        public ServerManager()
            : this(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.System), "inetsrv", "config", "applicationHost.config"))
        {
        }

        public ServerManager(string applicationHostConfigPath)
        {
            this.configPath = applicationHostConfigPath;
        }

        public IEnumerable<Site> Sites
        {
            get
            {
                XDocument config = XDocument.Load(this.configPath);
                XElement defaults = config.Descendants("applicationDefaults").FirstOrDefault();
                string defaultPool = (string)defaults?.Attribute("applicationPool") ?? "DefaultAppPool";
                return config.Descendants("sites").Elements("site").Select(site => new Site
                {
                    Name = (string)site.Attribute("name"),
                    Applications = site.Elements("application").Select(app => new Application
                    {
                        Path = (string)app.Attribute("path"),
                        ApplicationPoolName = (string)app.Attribute("applicationPool") ?? defaultPool,
                    }).ToList(),
                }).ToList();
            }
        }
    }

    public class Site
    {
        public string Name { get; internal set; }
        public IEnumerable<Application> Applications { get; internal set; }
    }

    public class Application
    {
        public string Path { get; internal set; }
        public string ApplicationPoolName { get; internal set; }
    }
}

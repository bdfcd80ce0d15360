using System;
using System.Diagnostics;
using System.IO;

namespace Syvafen.Fenix.Forms
{
    public class MainFormTitleBuilder
    {
        public String Build()
        {
            return baseName() + ", " + buildVersion();
        }

        private String baseName()
        {
            return Path.GetFileNameWithoutExtension(Process.GetCurrentProcess().MainModule.FileVersionInfo.FileName);
        }

        private String buildVersion()
        {
            return Process.GetCurrentProcess().MainModule.FileVersionInfo.FileVersion.ToString();
        }
    }
}

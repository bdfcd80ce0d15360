using System;
using System.IO;
using System.Net;
using System.Text;
using System.Xml.Serialization;

namespace Syvafen.Fenix.PackageService
{
    /// <summary>
    /// Client of the supplier's store web service for one licence: the list of install packages and
    /// the feedback on finished installations. The address is the appSetting "PublicStoreUrl" of the
    /// calling program.
    /// </summary>
    public class PublicStore
    {
        private readonly string licenceId;

        public PublicStore(string licenceId)
        {
            this.licenceId = licenceId;
        }

        private string GetServiceAddress(string action, bool testMode)
        {
            string root = System.Configuration.ConfigurationManager.AppSettings["PublicStoreUrl"];
            if (string.IsNullOrEmpty(root))
                throw new InvalidOperationException("Adresa služby (PublicStoreUrl) není nastavena.");
            return root.TrimEnd('/') + "/" + action + "?licenceId=" + Uri.EscapeDataString(this.licenceId) + "&test=" + (testMode ? "1" : "0");
        }

        /// <summary>
        /// Sends the feedback XML of an installation; false and the reason when the service refuses it.
        /// </summary>
        public bool SendInfoFeedback(string feedbackXml, out string resultMessage, bool testMode)
        {
            try
            {
                using (WebClient client = new WebClient())
                {
                    client.Encoding = Encoding.UTF8;
                    client.Headers[HttpRequestHeader.ContentType] = "text/xml; charset=utf-8";
                    client.UploadString(this.GetServiceAddress("feedback", testMode), feedbackXml);
                }
                resultMessage = string.Empty;
                return true;
            }
            catch (Exception ex)
            {
                resultMessage = ex.Message;
                return false;
            }
        }

        /// <summary>
        /// Reads the packages offered to the licence (root element TestPackages of TestPackage items).
        /// </summary>
        public bool GetInstallPackageList(bool testMode, out TestPackage[] packages, out string resultMessage)
        {
            try
            {
                using (WebClient client = new WebClient())
                {
                    client.Encoding = Encoding.UTF8;
                    string xml = client.DownloadString(this.GetServiceAddress("packages", testMode));
                    XmlSerializer serializer = new XmlSerializer(typeof(TestPackage[]), new XmlRootAttribute("TestPackages"));
                    packages = (TestPackage[])serializer.Deserialize(new StringReader(xml));
                }
                resultMessage = string.Empty;
                return true;
            }
            catch (Exception ex)
            {
                packages = new TestPackage[0];
                resultMessage = ex.Message;
                return false;
            }
        }
    }
}

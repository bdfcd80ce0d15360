/*
 * Shows the license view under a localised title, creating a new control each time.
 */
using Syvafen.Core.Base;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucLicenseController : BaseController
    {
        public ucLicenseController() 
        { 
        }

        public override string DejNadpisPolozky()
        {
            return Resources.License;
        }

        public override UserControl Inicializuj()
        {
            // No state is passed, so every instance starts the same.
            return new ucLicense();
        }
    }
}

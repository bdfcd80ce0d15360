/*
 * Shows the license record view for IDM and KZR under a fixed title, creating a new control each
 * time.
 */
using Syvafen.Core.Base;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    class ucLicenseIdmKzrController : BaseController
    {
        public ucLicenseIdmKzrController() 
        { 
        }

        public override string DejNadpisPolozky()
        {
            return "Licenční záznam IDM a KZR";
        }

        public override UserControl Inicializuj()
        {
            // No state is passed to the control.
            return new ucLicencniZaznamIdmKzr();
        }
    }
}

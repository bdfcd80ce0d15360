/*
 * Shows the physical structure of the public authority given to the constructor, under a localised
 * title.
 */
using Syvafen.Core.Base;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucFyzickaStrukturaController : BaseController
    {
        private OVM _OrganVerejneMoci;
        
        public ucFyzickaStrukturaController(OVM detailOvm)
        {
            _OrganVerejneMoci = detailOvm;
        }

        public override string DejNadpisPolozky()
        {
            return Resources.FyzickaStruktura;
        }

        public override UserControl Inicializuj()
        {
            // A new control is built on every initialisation, always for the same stored
            // authority.
            return new ucFyzickaStruktura(_OrganVerejneMoci);
        }
    }
}

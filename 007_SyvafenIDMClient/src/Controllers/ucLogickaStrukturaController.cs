/*
 * Shows the logical structure of the public authority given to the constructor, under a localised
 * title.
 */
using Syvafen.Core.Base;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucLogickaStrukturaController : BaseController
    {
        private OVM _OrganVerejneMoci;

        public ucLogickaStrukturaController(OVM organVerejneMoci)
        {
            _OrganVerejneMoci = organVerejneMoci;
        }

        public override string DejNadpisPolozky()
        {
            return Resources.LogickaStruktura;
        }

        public override UserControl Inicializuj()
        {
            // The first argument is always null; only the stored authority is supplied.
            return new ucLogickaStruktura(null, _OrganVerejneMoci);
        }
    }
}

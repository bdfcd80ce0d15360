/*
 * Shows the statutory log for the public authority given to the constructor, under a localised
 * title.
 */
using Syvafen.Core.Base;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucZakonnyLogController : BaseController
    {
        private OVM _OrganVerejneMoci;

        public ucZakonnyLogController(OVM organVerejneMoci)
        {
            this._OrganVerejneMoci = organVerejneMoci;
        }

        public override string DejNadpisPolozky()
        {
            return Resources.ZakonnyLog;
        }

        public override UserControl Inicializuj()
        {
            // The first argument is always null; only the stored authority is supplied.
            ucLogZakonny ucLog = new ucLogZakonny(null, _OrganVerejneMoci);
            return ucLog;
        }
    }
}

/*
 * This navigation item has a fixed title and creates the internal-applications control, holding no
 * state of its own.
 */
using Syvafen.Core.Data;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    class ucFenix2AplikaceInterniController : BaseController
    {
        public ucFenix2AplikaceInterniController() 
        { 
        }

        public override string DejNadpisPolozky()
        {
            return "Interní aplikace";
        }

        public override UserControl Inicializuj()
        {
            // Nothing is cached: every initialisation returns a new control instance.
            ucFenix2AplikaceInterni uc = new ucFenix2AplikaceInterni();
            return uc;
        }
    }
}

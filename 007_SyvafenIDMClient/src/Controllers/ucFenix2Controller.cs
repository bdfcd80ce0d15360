/*
 * This navigation item has a fixed caption but no view of its own, so selecting it yields only the
 * title.
 */
using Syvafen.Fenix.SpolecneKlient.Interface;
using Syvafen.IDM.Client.UserControls;
using Syvafen.Core.Data;
using Syvafen.IDM.Business;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucFenix2Controller : BaseController
    {
        public ucFenix2Controller() { }

        public override string DejNadpisPolozky()
        {
            return "Helios Fenix .NET";
        }

        public override UserControl Inicializuj()
        {
            // A null return means no control is shown for this item.
            return null;
        }
    }
}

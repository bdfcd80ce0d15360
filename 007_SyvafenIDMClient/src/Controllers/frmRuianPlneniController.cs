/*
 * Gives the navigation item for filling the local store a fixed caption but builds no view for it,
 * so selecting it produces only the title.
 */
using Syvafen.Core.Base;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Client.UserControls;
using Syvafen.IDM.Client.Windows;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class frmRuianPlneniController: BaseController
    {
        public frmRuianPlneniController() 
        {
        }

        public override string DejNadpisPolozky()
        {
            return "Plnění lokálního uložiště RUIAN";
        }

        public override UserControl Inicializuj()
        {
            // A null return means no user control is created for this item.
            return null;
            
        }
    }
}

/*
 * This navigation item has a fixed title but builds no view.
 */
using Syvafen.Core.Base;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucNastaveniController: BaseController
    {
        public ucNastaveniController() 
        { 
        }

        public override string DejNadpisPolozky()
        {
            return "Systémové informace";
        }

        public override UserControl Inicializuj()
        {
            // A null return means selecting it shows no control.
            return null;
        }
    }
}

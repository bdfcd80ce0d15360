/*
 * This navigation item has a fixed title and builds a new groups control on every initialisation.
 */
using Syvafen.Core.Data;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucFenix2SkupinyController: BaseController
    {
        public ucFenix2SkupinyController() 
        { 
        }

        public override string DejNadpisPolozky()
        {
            return "Skupiny";
        }

        public override UserControl Inicializuj()
        {
            // Each call creates a separate instance.
            return new ucFenix2Skupiny();
        }
    }
}

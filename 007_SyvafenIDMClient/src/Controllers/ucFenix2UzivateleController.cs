/*
 * This navigation item has a fixed title and builds a new users control on every initialisation.
 */
using Syvafen.Core.Data;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucFenix2UzivateleController : BaseController
    {
        public ucFenix2UzivateleController() 
        { 
        }

        public override string DejNadpisPolozky()
        {
            return "Uživatelé";
        }

        public override UserControl Inicializuj()
        {
            // Each call creates a separate instance.
            return new ucFenix2Uzivatele();
        }
    }
}

/*
 * Shows the application information view with a fixed title, passing on whether a Fenix II
 * connection is in use.
 */
using Syvafen.Core.Base;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucInfoController: BaseController
    {
        bool _pripojeniFenixII;

        public ucInfoController(bool pripojeniFenixII)
        {
            _pripojeniFenixII = pripojeniFenixII;
        }

        public override string DejNadpisPolozky()
        {
            return "Informace o aplikaci";
        }

        public override UserControl Inicializuj()
        {
            // The flag reaches the control unchanged; it is the only state this controller holds.
            return new ucInfo(_pripojeniFenixII);
        }
    }
}

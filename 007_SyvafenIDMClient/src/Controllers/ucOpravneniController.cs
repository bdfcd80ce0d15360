/*
 * Opens the agenda permissions of one application in the given display mode.
 */
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucOpravneniController : BaseController
    {
        private Aplikace _Aplikace;
        private enTypZobrazeni _TypZobrazeni;

        public ucOpravneniController(enTypZobrazeni typZobrazeni, Aplikace apl)
        {
            this._TypZobrazeni = typZobrazeni;
            this._Aplikace = apl;
        }

        public override string DejNadpisPolozky()
        {
            // Only the list mode is titled; any other mode gives an empty caption.
            switch (this._TypZobrazeni)
            {
                case enTypZobrazeni.Seznam:
                    return "Oprávnění k agendám";
                default:
                    return string.Empty;
            }
        }

        public override UserControl Inicializuj()
        {
            // Only the mode and the application are passed, so the control needs no further
            // selection.
            return new ucOpravneni(this._TypZobrazeni, this._Aplikace);
        }
    }
}

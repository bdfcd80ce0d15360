/*
 * Opens the areas of competence of one public authority in the given display mode, with an
 * optional selected area.
 */
using Syvafen.Core.Base;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Client.UserControls;
using Syvafen.ORS.Business;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucOkruhyPusobnostiController : BaseController
    {
        private enTypZobrazeni _TypZobrazeni;
        private OVM _OrganVerejneMoci;
        private OkruhPusobnosti _OkruhPusobnosti;

        public ucOkruhyPusobnostiController(enTypZobrazeni typZobrazeni, OVM organVerejneMoci, OkruhPusobnosti okruhPusobnosti)
        {
            _TypZobrazeni = typZobrazeni;
            _OrganVerejneMoci = organVerejneMoci;
            _OkruhPusobnosti = okruhPusobnosti;
        }

        public override string DejNadpisPolozky()
        {
            // Only the list mode has a caption, taken from a localised resource; detail and any
            // other mode give an empty title.
            switch (_TypZobrazeni)
            {
                case enTypZobrazeni.Seznam:
                    return Resources.LsOkruhPusobnostiMn;
                default:
                    return string.Empty;
            }
        }

        public override UserControl Inicializuj()
        {
            // The first argument is always null; the mode, the authority and the area are passed
            // as given.
            return new ucOkruhPusobnosti(null, _TypZobrazeni, _OrganVerejneMoci, _OkruhPusobnosti);
        }
    }
}

/*
 * Opens the delegations of competence of one public authority in the given display mode, with an
 * optional selected delegation.
 */
using System.Windows.Controls;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;
using Syvafen.IDM.Client.Properties;
using Syvafen.ORS.Business;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucPovereniPusobnostiController : BaseController
    {
        private enTypZobrazeni _TypZobrazeni;
        private OVM _OrganVerejneMoci;
        private PovereniPusobnosti _PovereniPusobnosti;

        public ucPovereniPusobnostiController(enTypZobrazeni typZobrazeni, OVM organVerejneMoci, PovereniPusobnosti povereniPusobnosti)
        {
            _TypZobrazeni = typZobrazeni;
            _OrganVerejneMoci = organVerejneMoci;
            _PovereniPusobnosti = povereniPusobnosti;
        }

        public override string DejNadpisPolozky()
        {
            // Only the list mode has a caption, taken from a localised resource; detail and any
            // other mode give an empty title.
            switch (_TypZobrazeni)
            {
                case enTypZobrazeni.Seznam:
                    return Resources.LsPovereniPusobnostiMn;
                default:
                    return string.Empty;
            }
        }

        public override UserControl Inicializuj()
        {
            // The first argument is always null; the mode, the authority and the delegation are
            // passed as given.
            return new ucPovereniPusobnosti(null, _TypZobrazeni, _OrganVerejneMoci, _PovereniPusobnosti);
        }
    }
}

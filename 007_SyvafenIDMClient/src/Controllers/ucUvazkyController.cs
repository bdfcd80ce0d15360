/*
 * Opens the employment contracts of one public authority in the given display mode, with an
 * optional selected contract.
 */
using Syvafen.Core.Base;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Controls;
using Syvafen.ORS.Business;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucUvazkyController : BaseController
    {
        private enTypZobrazeni _TypZobrazeni;
        private OVM _OrganVerejneMoci;
        private Uvazek _Uvazek;
        

        public ucUvazkyController(enTypZobrazeni typZobrazeni, OVM organVerejneMoci, Uvazek uvazek)
        {
            _TypZobrazeni = typZobrazeni;
            _OrganVerejneMoci = organVerejneMoci;
            _Uvazek = uvazek;
        }

        public override string DejNadpisPolozky()
        {
            // Only the list mode is titled, from a localised resource; any other mode gives an
            // empty caption.
            switch (_TypZobrazeni)
            {
                case enTypZobrazeni.Seznam:
                    return Resources.LsUvazekMn;
                default:
                    return string.Empty;
            }
        }

        public override UserControl Inicializuj()
        {
            // The first argument is always null; the rest are passed in constructor order.
            return new ucUvazky(null, _TypZobrazeni, _OrganVerejneMoci, _Uvazek);
        }
    }
}

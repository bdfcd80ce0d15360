/*
 * Opens the functions view of one public authority, in the display mode and optional selected
 * function given to the constructor, and names the navigation item after that mode.
 */
using System.Windows.Controls;
using Syvafen.Core.Base;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;
using Syvafen.IDM.Client.Properties;
using Syvafen.ORS.Business;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucFunkceController : BaseController
    {
        private enTypZobrazeni _TypZobrazeni;
        private OVM _OrganVerejneMoci;
        private Funkce _Funkce;
        private bool _ZpetNaDetail;

        public ucFunkceController(enTypZobrazeni typZobrazeni, OVM organVerejneMoci, Funkce funkce, bool zpetNaDetail)
        {
            _TypZobrazeni = typZobrazeni;
            _OrganVerejneMoci = organVerejneMoci;
            _Funkce = funkce;
            _ZpetNaDetail = zpetNaDetail;
        }

        public override string DejNadpisPolozky()
        {
            // Only the list mode has a caption, taken from a localised resource; detail and any
            // other mode give an empty title.
            switch (_TypZobrazeni)
            {
                case enTypZobrazeni.Seznam:
                    return Resources.LsFunkceMn;
                default:
                    return string.Empty;
            }
        }

        public override UserControl Inicializuj()
        {
            // The first argument is always null here; the remaining four are passed through
            // exactly as given to the constructor.
            return new ucFunkce(null, _TypZobrazeni, _OrganVerejneMoci, _Funkce, _ZpetNaDetail);
        }
    }
}

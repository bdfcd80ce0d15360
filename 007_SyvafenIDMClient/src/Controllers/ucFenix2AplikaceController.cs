/*
 * Builds the application view for one Fenix2Fenix, either as a list or as the detail of one
 * Fenix2Aplikace. The navigation title follows the display mode.
 */
using Syvafen.Core.Data;
using Syvafen.Fenix.SpolecneKlient.Interface;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;
using Syvafen.IDM.Data;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    class ucFenix2AplikaceController : BaseController
    {
        private Fenix2Aplikace _aplikace;
        private Fenix2Fenix _fenix;
        private bool _ZpetNaDetail;
        enTypZobrazeni _TypZobrazeni;

        /// <summary>
        /// All fields stay at their defaults, so the view receives null objects and the title
        /// depends on the enum's default value.
        /// </summary>
        public ucFenix2AplikaceController() 
        { 
        }

        public ucFenix2AplikaceController(enTypZobrazeni typZobrazeni, Fenix2Aplikace aplikace, Fenix2Fenix fenix, bool zpetNaDetail)
        {
            _aplikace = aplikace;
            _fenix = fenix;
            _ZpetNaDetail = zpetNaDetail;
            _TypZobrazeni = typZobrazeni;
        }

        public override string DejNadpisPolozky()
        {
            // The Detail caption reads _aplikace.Nazev, so a detail controller needs a non-null
            // application; any other mode yields an empty title.
            switch (_TypZobrazeni)
            {
                case enTypZobrazeni.Seznam:
                    return "Aplikace";
                case enTypZobrazeni.Detail:
                    return this._aplikace.Nazev;
                default:
                    return string.Empty;
            }
        }

        public override UserControl Inicializuj()
        {
            // All four constructor values reach the control unchanged.
            return new ucFenix2Aplikace(this._TypZobrazeni, this._aplikace, this._fenix, this._ZpetNaDetail);
        }
    }
}

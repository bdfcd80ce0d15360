/*
 * Builds the view of Fenix2Fenix objects, either as a list or as the detail of one object. The
 * navigation title is chosen by the display mode.
 */
using Syvafen.Core.Data;
using Syvafen.Fenix.SpolecneKlient.Interface;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;
using Syvafen.IDM.Data;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    class ucFenix2FenixyController : BaseController
    {
        private Fenix2Fenix _fenix;
        private bool _ZpetNaDetail;
        enTypZobrazeni _TypZobrazeni;

        /// <summary>
        /// All fields stay at their defaults, so the view receives a null object.
        /// </summary>
        public ucFenix2FenixyController() 
        { 
        }

        public ucFenix2FenixyController(enTypZobrazeni typZobrazeni, Fenix2Fenix fenix, bool zpetNaDetail)
        {
            _fenix = fenix;
            _ZpetNaDetail = zpetNaDetail;
            _TypZobrazeni = typZobrazeni;
        }

        public override string DejNadpisPolozky()
        {
            // The Detail caption reads _fenix.Nazev, so a detail controller needs a non-null
            // object; any mode other than list or detail gives an empty title.
            switch (_TypZobrazeni)
            {
                case enTypZobrazeni.Seznam:
                    return "Fenixy";
                case enTypZobrazeni.Detail:
                    return this._fenix.Nazev;
                default:
                    return string.Empty;
            }
        }

        public override UserControl Inicializuj()
        {
            // The mode, the object and the return flag reach the control unchanged.
            return new ucFenix2Fenixy(this._TypZobrazeni, this._fenix, this._ZpetNaDetail);
        }
    }
}

/*
 * Opens the organisational units of one public authority in the given display mode, optionally
 * focused on one unit.
 */
using System;
using System.Windows.Controls;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;
using Syvafen.IDM.Client.Properties;
using Syvafen.ORS.Business;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucOrgJednotkyController : BaseController
    {
        #region Properties
        private enTypZobrazeni _TypZobrazeni;
        private OrganizacniJednotka _OrganizacniJednotka;
        private OVM _OrganVerejneMoci;
        /// <summary>
        /// This flag is passed to the control to decide whether navigation returns to a detail
        /// view.
        /// </summary>
        private Boolean _ZpetNaDetail;
        #endregion Properties

        #region Constructor
        public ucOrgJednotkyController(enTypZobrazeni typZobrazeni, OVM ovm, OrganizacniJednotka orgJedn, bool zpetNaDetail)
        {
            _TypZobrazeni = typZobrazeni;
            _OrganVerejneMoci = ovm;
            _OrganizacniJednotka = orgJedn;
            _ZpetNaDetail = zpetNaDetail;
        }
        #endregion Constructor

        #region Method
        public override string DejNadpisPolozky()
        {
            // Only the list mode has a caption, taken from a localised resource; detail and any
            // other mode give an empty title.
            switch (_TypZobrazeni)
            {
                case enTypZobrazeni.Seznam:
                    return Resources.LsOrgJednotkaMn;
                default:
                    return string.Empty;
            }
        }

        public override UserControl Inicializuj()
        {
            // The first argument is always null; the mode, the authority, the unit and the return
            // flag follow in the order the control expects.
            return new ucOrgJednotky(null, _TypZobrazeni, _OrganVerejneMoci, _OrganizacniJednotka, _ZpetNaDetail);
        }
        #endregion Method
    }
}

/*
 * Opens the sites of one public authority in the given display mode, optionally focused on one
 * site.
 */
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Client.UserControls;
using Syvafen.ORS.Business;
using System;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucStanovisteController : BaseController
    {
        #region Properties
        private OVM _OrganVerejneMoci;
        private Stanoviste _Stanoviste;
        /// <summary>
        /// This flag is passed to the control to decide whether navigation returns to a detail
        /// view.
        /// </summary>
        private Boolean _ZpetNaDetail;
        private enTypZobrazeni _TypZobrazeni;
        #endregion Properties

        #region Constructors
        public ucStanovisteController(enTypZobrazeni typZobrazeni, OVM ovm, Stanoviste stanoviste, bool zpetNaDetail)
        {
            _OrganVerejneMoci = ovm;
            _Stanoviste = stanoviste;
            _ZpetNaDetail = zpetNaDetail;
            _TypZobrazeni = typZobrazeni;
        }
        #endregion Constructors

        #region Methods
        public override string DejNadpisPolozky()
        {
            // Only the list mode has a caption, taken from a localised resource; every other mode
            // gives an empty title.
            switch (_TypZobrazeni)
            {
                case enTypZobrazeni.Seznam:
                    return Resources.FsStanovisteMn;
                default:
                    return string.Empty;
            }
        }

        public override UserControl Inicializuj()
        {
            // The mode, the authority, the site and the return flag reach the control unchanged,
            // so a list needs no site.
            return new ucStanoviste(_TypZobrazeni, _OrganVerejneMoci, _Stanoviste, _ZpetNaDetail);
        }
        #endregion Methods

    }
}

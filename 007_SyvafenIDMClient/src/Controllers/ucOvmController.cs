/*
 * Opens the public authority view as a list or as the detail of one authority. In list mode the
 * title reflects which of the two licensed modules are active; in detail mode it shows the
 * authority's name.
 */
using System.Windows.Controls;
using Syvafen.Core.Base;
using Syvafen.Core.Data;
using Syvafen.Core.Interface;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Interface;
using Syvafen.IDM.Client.UserControls;
using Syvafen.IDM.Data;

namespace Syvafen.IDM.Client.Controllers
{
    #region Controller ucOvm
    public class ucOvmController : BaseController
    {
        #region Properties
        private OVM _OrganVerejneMoci;
        private enTypZobrazeni _TypZobrazeni;
        private bool _licencedKZR;
        private bool _licencedIDM;
        #endregion Properties

        /// <summary>
        /// With this overload both license flags stay false, so the list caption comes out as an
        /// empty string.
        /// </summary>
        public ucOvmController(enTypZobrazeni typZobrazeni, OVM detailOvm)
        {
            _OrganVerejneMoci = detailOvm;
            _TypZobrazeni = typZobrazeni;
        }

        public ucOvmController(enTypZobrazeni typZobrazeni, OVM detailOvm, bool licencedKZR, bool licencedIDM)
        {
            _OrganVerejneMoci = detailOvm;
            _TypZobrazeni = typZobrazeni;
            _licencedKZR = licencedKZR;
            _licencedIDM = licencedIDM;
        }

        #region Methods
        public override string DejNadpisPolozky()
        {
            switch (_TypZobrazeni)
            {
                case enTypZobrazeni.Seznam:
                    {
                        // The list caption depends on the license pair: KZR only gives the
                        // component title, IDM only gives the identity title, both give the
                        // combined title, and neither gives an empty string.
                        if (_licencedKZR && !_licencedIDM)
                            return "Komponenta ZR";
                        if (_licencedIDM && !_licencedKZR)
                            return "Identity Management";
                        if (_licencedIDM && _licencedKZR)
                            return "Komponenta ZR a Identity Management";
                        return "";
                    }
                case enTypZobrazeni.Detail:
                    // The detail caption reads NazevOVM, so a detail controller needs a non-null
                    // authority.
                    return _OrganVerejneMoci.NazevOVM;
                default:
                    return string.Empty;
            }
        }

        public override UserControl Inicializuj()
        {
            // The license flags affect only the title; the control gets just the mode and the
            // authority.
            return new ucOvm(_TypZobrazeni, _OrganVerejneMoci);
        }
        #endregion Methods
    }
    #endregion Controller ucOvm   
}

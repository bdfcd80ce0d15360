/*
 * Opens the rooms of one public authority in the given display mode, optionally focused on one
 * room.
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
    public class ucMistnostiController : BaseController
    {
        #region Properties
        private OVM _OrganVerejneMoci;
        private Mistnost _Mistnost;
        /// <summary>
        /// This flag is passed to the control to decide where navigation returns.
        /// </summary>
        private Boolean _ZpetNaDetail;
        private enTypZobrazeni _TypZobrazeni;
        #endregion Properties

        #region Constructors
        public ucMistnostiController(enTypZobrazeni typZobrazeni, OVM ovm, Mistnost mistnost, bool zpetNaDetail)
        {
            _OrganVerejneMoci = ovm;
            _Mistnost = mistnost;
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
                    return Resources.FsMistnostMn;
                default:
                    return string.Empty;
            }
        }

        public override UserControl Inicializuj()
        {
            // The mode, the authority, the room and the return flag reach the control unchanged,
            // so the room may be null for a list.
            return new ucMistnosti(_TypZobrazeni, _OrganVerejneMoci, _Mistnost, _ZpetNaDetail);
        }
        #endregion Methods
    }
}

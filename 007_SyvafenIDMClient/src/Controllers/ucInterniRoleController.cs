/*
 * Opens the internal roles of one application in the given display mode, with an optional selected
 * role.
 */
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucInterniRoleController : BaseController
    {
        #region Properties
        private Aplikace _Aplikace;
        private InterniRole _InterniRole;
        private enTypZobrazeni _TypZobrazeni;
        #endregion

        #region Constructor
        public ucInterniRoleController(enTypZobrazeni zobrazeni, Aplikace aplikace, InterniRole interniRole)
        {
            this._TypZobrazeni = zobrazeni;
            this._Aplikace = aplikace;
            this._InterniRole = interniRole;
        }
        #endregion

        #region Methods
        public override string DejNadpisPolozky()
        {
            // Only the list mode has a caption; every other mode, detail included, gives an empty
            // title.
            switch (this._TypZobrazeni)
            {
                case enTypZobrazeni.Seznam:
                    return "Přehled interních rolí";
                default:
                    return string.Empty;
            }
        }

        public override UserControl Inicializuj()
        {
            // The mode, the application and the role reach the control in the order the
            // constructor received them, so a list needs no role.
            return new ucInterniRole(_TypZobrazeni, _Aplikace, _InterniRole);
        }
        #endregion
    }
}

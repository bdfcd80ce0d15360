/*
 * Shows the operational log for the information system given to the constructor, under a localised
 * title.
 */
using Syvafen.Core.Base;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucProvozniLogController : BaseController
    {
        Ais _AgendovyInformacniSystem;

        public ucProvozniLogController(Ais agendovyInformacniSystem)
        {
            _AgendovyInformacniSystem = agendovyInformacniSystem;
        }

        public override string DejNadpisPolozky()
        {
            return Resources.ProvozniLog;
        }

        public override UserControl Inicializuj()
        {
            // The first argument is always null; only the stored information system is supplied.
            return new ucLogProvozni(null, _AgendovyInformacniSystem);
        }
    }
}

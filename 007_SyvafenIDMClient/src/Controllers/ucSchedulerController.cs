/*
 * Shows the scheduler view for one information system under a localised title.
 */
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Properties;
using Syvafen.IDM.Client.UserControls;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
    public class ucSchedulerController : BaseController
    {
        private Ais _ais;
        private bool _ZpetNaDetail;
        private enTypZobrazeni _TypZobrazeni;

        public ucSchedulerController(enTypZobrazeni typZobrazeni, Ais ais, bool zpetNaDetail)
        {
            _ais = ais;
            _ZpetNaDetail = zpetNaDetail;
            _TypZobrazeni = typZobrazeni;
        }

        public override string DejNadpisPolozky()
        {
            // The same resource title is returned in every display mode.
            return Resources.Scheduler;
        }

        public override UserControl Inicializuj()
        {
            // Of the three stored values, only the information system reaches the control.
            return new ucScheduler(_ais);
        }
    }
}

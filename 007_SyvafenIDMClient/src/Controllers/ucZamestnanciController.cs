using System.Windows.Controls;
using Syvafen.Core.Base;
using Syvafen.Core.Data;
using Syvafen.Core.Interface;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.Interface;
using Syvafen.IDM.Client.UserControls;


namespace Syvafen.IDM.Client.Controllers
{
    public class ucZamestnanciController : BaseController
    {
        private enTypZobrazeni _TypZobrazeni;
        private Zamestnanec _Zamestnanec;
        private OVM _OrganVerejneMoci;
        private bool _zobrazitNabidkuFenixI;
        private bool _zobrazitNabidkuFenixII;

        public ucZamestnanciController(enTypZobrazeni typZobrazeni, Zamestnanec zamestnanec, OVM organVerejneMoci, bool zobrazitNabidkuFenixII, bool zobrazitNabidkuFenixI)
        {
            _TypZobrazeni = typZobrazeni;
            _Zamestnanec = zamestnanec;
            _OrganVerejneMoci = organVerejneMoci;
            _zobrazitNabidkuFenixII = zobrazitNabidkuFenixII;
            _zobrazitNabidkuFenixI = zobrazitNabidkuFenixI;
        }

        public override string DejNadpisPolozky()
        {
            // The title is fixed, whatever the display mode.
            return "Zaměstnanci";
        }

        public override UserControl Inicializuj()
        {
            // The two nulls fill the fourth and fifth parameters of the control; the mode, the
            // employee and the authority are passed as given.
            return new ucZamestnanec(_TypZobrazeni, _Zamestnanec, _OrganVerejneMoci, null, null, _zobrazitNabidkuFenixII, _zobrazitNabidkuFenixI);
        }
    }
}

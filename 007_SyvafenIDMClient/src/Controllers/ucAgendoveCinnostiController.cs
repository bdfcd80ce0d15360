/*
 * Menu item for agendas and agenda activities. Without an application it carries the title of the
 * overall RPP overview, and with one it carries the title of the activity overview. Either way,
 * Inicializuj passes the same application, possibly null, to ucAgendoveCinnosti.
 */
using System.Windows.Controls;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.UserControls;

namespace Syvafen.IDM.Client.Controllers
{
  public class ucAgendoveCinnostiController : BaseController
  {
    private Aplikace _Aplikace;

    public ucAgendoveCinnostiController(Aplikace apl = null)
    {
      _Aplikace = apl;
    }

    /// <summary>
    /// Vrací nadpis položky
    /// </summary>
    public override string DejNadpisPolozky()
    {
      if (_Aplikace == null)
        return "Agendy a agendové činnosti dle RPP";
      else
        return "Přehled agendových činností";
    }

    /// <summary>
    /// Vrací instanci objektu controlu
    /// </summary>
    public override UserControl Inicializuj()
    {
      return new ucAgendoveCinnosti(_Aplikace);
    }
  }
}

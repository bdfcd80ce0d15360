/*
 * Menu item for users' agendas within one public authority: the title is fixed, and Inicializuj
 * builds ucAgendyUzivatelu from the stored OVM with null as its first argument.
 */
using System.Windows;
using System.Windows.Controls;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;

namespace Syvafen.IDM.Client.Controllers
{
  public class ucAgendyUzivateluController : BaseController
  {
    private OVM _OrganVerejneMoci;

    public ucAgendyUzivateluController(OVM organVerejneMoci)
    {
      _OrganVerejneMoci = organVerejneMoci;
    }

    /// <summary>
    /// Vrací nadpis položky
    /// </summary>
    public override string DejNadpisPolozky()
    {
      return "Agendy uživatelů";
    }

    /// <summary>
    /// Vrací instanci objektu controlu
    /// </summary>
    public override UserControl Inicializuj()
    {
      return new ucAgendyUzivatelu(null, _OrganVerejneMoci);
    }
  }
}

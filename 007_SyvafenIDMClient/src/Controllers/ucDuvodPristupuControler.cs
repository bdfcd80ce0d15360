/*
 * Menu item for access reasons. The title comes from the DuvodPristupu resource, and Inicializuj
 * builds ucDuvodPristupu with no arguments, so the stored display type and return-to-detail flag
 * do not reach the control.
 */
using System.Windows.Controls;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;

namespace Syvafen.IDM.Client.Controllers
{
  public class ucDuvodPristupuControler : BaseController
  {
    bool _ZpetNaDetail;
    enTypZobrazeni _TypZobrazeni;

    public ucDuvodPristupuControler(enTypZobrazeni typZobrazeni, bool zpetNaDetail)
    {
      _ZpetNaDetail = zpetNaDetail;
      _TypZobrazeni = typZobrazeni;
    }

    /// <summary>
    /// Vrací nadpis položky
    /// </summary>
    public override string DejNadpisPolozky()
    {
      return Properties.Resources.DuvodPristupu;
    }

    /// <summary>
    /// Vrací instanci objektu controlu
    /// </summary>
    public override UserControl Inicializuj()
    {
      return new ucDuvodPristupu();
    }
  }
}

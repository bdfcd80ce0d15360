/*
 * Menu item for applications of an agenda information system, where the display type decides both
 * the title and, through ucAplikace, whether a list or one application's detail is shown.
 */
using System;
using System.Windows.Controls;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;

namespace Syvafen.IDM.Client.Controllers
{
  public class ucAplikaceController : BaseController
  {
    private Ais _AgendovyInformacniSystem;
    private Aplikace _Aplikace;
    private bool _ZpetNaDetail;
    private enTypZobrazeni _TypZobrazeni;

    public ucAplikaceController(enTypZobrazeni typZobrazeni, Ais ais, Aplikace apl, bool zpetNaDetail)
    {
      _AgendovyInformacniSystem = ais;
      _Aplikace = apl;
      _ZpetNaDetail = zpetNaDetail;
      _TypZobrazeni = typZobrazeni;
    }

    /// <summary>
    /// Vrací nadpis položky
    /// </summary>
    public override string DejNadpisPolozky()
    {
      // Seznam uses the plural resource title and Detail uses the application's name, which needs
      // a non-null Aplikace; any other display type gives an empty title.
      switch (_TypZobrazeni)
      {
        case enTypZobrazeni.Seznam:
          return Properties.Resources.AplikaceISMn;
        case enTypZobrazeni.Detail:
          return _Aplikace.NazevAplikace;
      }
      return String.Empty;
    }

    /// <summary>
    /// Vrací instanci objektu controlu
    /// </summary>
    public override UserControl Inicializuj()
    {
      return new ucAplikace(_TypZobrazeni, _AgendovyInformacniSystem, _Aplikace, _ZpetNaDetail);
    }
  }
}

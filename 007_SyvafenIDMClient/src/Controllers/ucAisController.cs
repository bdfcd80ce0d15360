/*
 * Menu item for agenda information systems, where the display type decides both the title and,
 * through ucAis, whether a list or one system's detail is shown.
 */
using System;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;

namespace Syvafen.IDM.Client.Controllers
{
  public class ucAisController : BaseController
  {
    private OVM _OrganVerejneMoci;
    private Ais _AgendovyInformacniSystem;
    private bool _ZpetNaDetail;
    private enTypZobrazeni _TypZobrazeni;

    public ucAisController(enTypZobrazeni typZobrazeni, OVM ovm, Ais ais, bool zpetNaDetail)
    {
      _OrganVerejneMoci = ovm;
      _AgendovyInformacniSystem = ais;
      _ZpetNaDetail = zpetNaDetail;
      _TypZobrazeni = typZobrazeni;
    }

    /// <summary>
    /// Vrací nadpis položky
    /// </summary>
    public override string DejNadpisPolozky()
    {
      // Seznam uses the plural resource title and Detail uses the system's own name, which needs a
      // non-null Ais; any other display type gives an empty title.
      switch (_TypZobrazeni)
      {
        case enTypZobrazeni.Seznam:
          return Properties.Resources.AgendoveISMn;
        case enTypZobrazeni.Detail:
          return _AgendovyInformacniSystem.Nazev;
      }
      return String.Empty;
    }

    /// <summary>
    /// Vrací instanci objektu controlu
    /// </summary>
    public override System.Windows.Controls.UserControl Inicializuj()
    {
      return new ucAis(_TypZobrazeni, _OrganVerejneMoci, _AgendovyInformacniSystem, _ZpetNaDetail);
    }
  }
}

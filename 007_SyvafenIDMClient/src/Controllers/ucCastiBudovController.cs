/*
 * Menu item for building parts of a public authority: the display type, authority, selected
 * building part and return-to-detail flag are stored and handed unchanged to ucCastiBudov.
 */
using System;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;
using Syvafen.ORS.Business;

namespace Syvafen.IDM.Client.Controllers
{
  public class ucCastiBudovController : BaseController
  {
    private OVM _OrganVerejneMoci;
    private CastBudovy _CastBudovy;
    private bool _ZpetNaDetail;
    private enTypZobrazeni _TypZobrazeni;

    public ucCastiBudovController(enTypZobrazeni typZobrazeni, OVM ovm, CastBudovy castBudovy, bool zpetNaDetail)
    {
      _OrganVerejneMoci = ovm;
      _CastBudovy = castBudovy;
      _ZpetNaDetail = zpetNaDetail;
      _TypZobrazeni = typZobrazeni;
    }

    /// <summary>
    /// Vrací nadpis položky
    /// </summary>
    public override string DejNadpisPolozky()
    {
      // Only Seznam has a title, taken from resources; every other display type returns an empty
      // string.
      switch (_TypZobrazeni)
      {
        case enTypZobrazeni.Seznam:
          return Properties.Resources.FsCastBudovyMn;
      }
      return String.Empty;
    }

    /// <summary>
    /// Vrací instanci objektu controlu
    /// </summary>
    public override System.Windows.Controls.UserControl Inicializuj()
    {
      return new ucCastiBudov(_TypZobrazeni, _OrganVerejneMoci, _CastBudovy, _ZpetNaDetail, null);
    }
  }
}

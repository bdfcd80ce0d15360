/*
 * Menu item for areas of a public authority: the display type, authority, selected area and
 * return-to-detail flag are stored and handed unchanged to ucArealy.
 */
using System;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;
using Syvafen.ORS.Business;

namespace Syvafen.IDM.Client.Controllers
{
  public class ucArealyController : BaseController
  {
    private OVM _OrganVerejneMoci;
    private Areal _Areal;
    private bool _ZpetNaDetail;
    private enTypZobrazeni _TypZobrazeni;

    public ucArealyController(enTypZobrazeni typZobrazeni, OVM ovm, Areal areal, bool zpetNaDetail)
    {
      _OrganVerejneMoci = ovm;
      _Areal = areal;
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
          return Properties.Resources.FsArealMn;
      }
      return String.Empty;
    }

    /// <summary>
    /// Vrací instanci objektu controlu
    /// </summary>
    public override System.Windows.Controls.UserControl Inicializuj()
    {
      return new ucArealy(_TypZobrazeni, _OrganVerejneMoci, _Areal, _ZpetNaDetail, null);
    }
  }
}

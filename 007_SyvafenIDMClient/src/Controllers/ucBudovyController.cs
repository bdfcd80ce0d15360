/*
 * Menu item for buildings of a public authority: the display type, authority, selected building
 * and return-to-detail flag are stored and handed unchanged to ucBudovy.
 */
using System;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;
using Syvafen.ORS.Business;

namespace Syvafen.IDM.Client.Controllers
{
  public class ucBudovyController : BaseController
  {
    private OVM _OrganVerejneMoci;
    private Budova _Budova;
    private bool _ZpetNaDetail;
    private enTypZobrazeni _TypZobrazeni;

    public ucBudovyController(enTypZobrazeni typZobrazeni, OVM ovm, Budova budova, bool zpetNaDetail)
    {
      _OrganVerejneMoci = ovm;
      _Budova = budova;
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
          return Properties.Resources.FsBudovaMn;
      }
      return String.Empty;
    }

    /// <summary>
    /// Vrací instanci objektu controlu
    /// </summary>
    public override System.Windows.Controls.UserControl Inicializuj()
    {
      return new ucBudovy(_TypZobrazeni, _OrganVerejneMoci, _Budova, _ZpetNaDetail, null);
    }
  }
}

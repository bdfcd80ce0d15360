/*
 * Menu item for certificates with a fixed title, whose control is built from the display type and
 * an optional certificate.
 */
using System.Windows.Controls;
using Syvafen.IDM.Business;
using Syvafen.IDM.Client.Business;
using Syvafen.IDM.Client.UserControls;

namespace Syvafen.IDM.Client.Controllers
{
  public class ucCertifikatyController : BaseController
  {
    private enTypZobrazeni _TypZobrazeni;
    private Certifikat _Certifikat;

    /// <summary>
    /// The certificate parameter defaults to null; when it is omitted, null is passed to
    /// ucCertifikaty along with the display type.
    /// </summary>
    public ucCertifikatyController(enTypZobrazeni typZobrazeni, Certifikat certifikat = null)
    {
      _TypZobrazeni = typZobrazeni;
      _Certifikat = certifikat;
    }

    /// <summary>
    /// Vrací nadpis položky
    /// </summary>
    public override string DejNadpisPolozky()
    {
      return "Certifikáty";
    }

    /// <summary>
    /// Vrací instanci objektu controlu
    /// </summary>
    public override UserControl Inicializuj()
    {
      return new ucCertifikaty(_TypZobrazeni, _Certifikat);
    }
  }
}

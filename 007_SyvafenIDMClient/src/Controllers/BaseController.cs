using System;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.Controllers
{
  /// <summary>
  /// Base for navigation item controllers. Every item must override both methods, because the
  /// defaults throw.
  /// </summary>
  public class BaseController
  {
    /// <summary>
    /// Vrací instanci objektu controlu
    /// </summary>
    public virtual UserControl Inicializuj()
    {
      throw new NotImplementedException();
    }

    /// <summary>
    /// Vrací nadpis položky
    /// </summary>
    public virtual string DejNadpisPolozky()
    {
      throw new NotImplementedException();
    }
  }
}

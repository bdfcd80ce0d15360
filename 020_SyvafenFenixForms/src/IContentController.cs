using System;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// Rozhraní pro kontrolér zobrazení obstahu.
    /// </summary>
    public interface IContentController
    {
        /// <summary>
        /// Vrátí control zobrazení obsahu nebo vyhodí Exception, pokud content nemohl být vytvořen.
        /// </summary>
        Control CreateContent();

        /// <summary>
        /// Zjišťuje, zdali je možné zobrazení content smazat.
        /// </summary>
        bool CanRemoveContent();

        /// <summary>
        /// Vyčistí model kontroleru u obstahu (jeho view) aby ho bylo možné zrušit.
        /// </summary>
        void CleanUpAfterContentRemoved();
    }
}

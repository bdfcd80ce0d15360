/*
 * Supplies an italic variant of the system menu font; each access creates a new Font.
 */
using System.Drawing;

namespace Syvafen.Fenix.Forms {
    public sealed class FontSet {

        public static Font ProhibitedPermittableMenuItemFont {
            get {
                return new Font(SystemFonts.MenuFont, FontStyle.Italic);
            }
        }

        private FontSet() { }

    }


}

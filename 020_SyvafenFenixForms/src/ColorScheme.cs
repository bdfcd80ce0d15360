using System.Drawing;

namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// Colors used in project
    /// </summary>
    public sealed class ColorScheme
    {
        /// <summary>
        /// Specified background color of the control to show empty area
        /// </summary>
        public static Color EmptyBackgroundColor { get { return Color.FromArgb(byte.MaxValue, 0, byte.MaxValue, byte.MaxValue); } }

        /// <summary>
        /// Foreground of a menu item whose permission checker does not permit the command; it is
        /// paired with the italic font from FontSet.
        /// </summary>
        public static Color ProhibitedPermittableMenuItemForeColor { get { return Color.Gray; } }

        private ColorScheme() { }
    }
}

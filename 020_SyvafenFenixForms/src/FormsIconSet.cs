using System.Drawing;
using Syvafen.Fenix.Forms.Properties;

namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// Icons of the forms framework: the refresh menu item and grid contents.
    /// </summary>
    public static class FormsIconSet
    {
        public static Icon RefreshIcon { get { return Resources.Refresh; } }

        public static Icon GridIcon { get { return Resources.Grid; } }
    }
}

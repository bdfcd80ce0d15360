namespace Syvafen.Fenix.Forms.Properties
{
    /// <summary>
    /// The icons of Resources.resx (blank placeholders).
    /// </summary>
    internal static class Resources
    {
        private static System.Resources.ResourceManager resourceMan;

        internal static System.Resources.ResourceManager ResourceManager
        {
            get
            {
                if (resourceMan == null)
                {
                    resourceMan = new System.Resources.ResourceManager("Syvafen.Fenix.Forms.Properties.Resources", typeof(Resources).Assembly);
                }
                return resourceMan;
            }
        }

        internal static System.Drawing.Icon Refresh { get { return (System.Drawing.Icon)ResourceManager.GetObject("Refresh"); } }

        internal static System.Drawing.Icon Grid { get { return (System.Drawing.Icon)ResourceManager.GetObject("Grid"); } }
    }
}

/*
 * Holds one node of a tree of named items with allow and deny flags, a duration, a note and a WPF
 * visibility, with children kept in a fixed-size array.
 */
namespace Syvafen.IDM.Client.UserControls
{
    public class OpravneniItem
    {
        public string Nazev { get; set; }
        public double Trvani { get; set; }
        public string Poznamka { get; set; }
        public bool Umoznit { get; set; }
        public bool Odeprit { get; set; }
        public int Tag { get; set; }
        public int IdRodicUzlu { get; set; }
        public bool Defaultni { get; set; }
        /// <summary>
        /// Unless set, this is Visible, the zero value of the enum.
        /// </summary>
        public System.Windows.Visibility Zobrazit { get; set; }
        public OpravneniItem[] SubItems { get; set; }

        public OpravneniItem(int rozmer)
        {
            // Every slot starts null; a negative size throws OverflowException.
            SubItems = new OpravneniItem[rozmer];
        }
    }
}

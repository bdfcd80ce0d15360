using System.Collections.Generic;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// A node of the municipality tree in frmRuianVyberObci: a municipality (ObecKod set) or a
    /// grouping node, with its check state as loaded and as the user left it.
    /// </summary>
    public class RuianViewModel
    {
        public RuianViewModel(string name, int? obecKod, bool? isChecked)
        {
            Name = name;
            ObecKod = obecKod;
            IsChecked = IsCheckedOldValue = isChecked;
        }

        public string Name { get; }
        public int? ObecKod { get; }
        public bool? IsChecked { get; set; }
        public bool? IsCheckedOldValue { get; }
        public List<RuianViewModel> Children { get; } = new List<RuianViewModel>();
    }
}

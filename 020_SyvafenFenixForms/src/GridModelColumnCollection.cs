/*
 * Ordered collection of grid column definitions; its order sets the column order in the grid.
 */
using System.Collections.ObjectModel;

namespace Syvafen.Fenix.Forms
{
    public class GridModelColumnCollection : Collection<GridModelColumn>
    {
        public GridModelColumnCollection()
        {
        }
    }
}

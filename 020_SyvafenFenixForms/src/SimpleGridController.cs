/*
 * Grid controller over a collection whose content can always be removed, so switching away never
 * needs confirmation.
 */
using System.Collections.ObjectModel;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
	public class SimpleGridController<T> : GridController<T>
	{
		/// <summary>
		/// Returning true means callers never block removing this grid's content.
		/// </summary>
		public override bool CanRemoveContent() {
			return true;
		}
	
		public override System.Drawing.Icon Icon {
			get { return FormsIconSet.GridIcon; }
		}

		public SimpleGridController( Collection<T> data) : base( data ){}
		public SimpleGridController(Collection<T> data, GridModel<T> model) : base( data, model ) {}
	}
}

/*
 * A command that, when executed, refreshes the subnodes of one tree node controller.
 */
using System;

namespace Syvafen.Fenix.Forms {
	/// <summary>
	/// Příkaz pro aktualizaci uzlů na stromkovém zobrazení.
	/// </summary>
	public class TreeBrowserNodeRefreshCommand : ICommand {
		private TreeBrowserNodeController node;

		#region ICommand Members

		public void Execute()
		{
			node.RefreshSubitems();
		}

		#endregion

		/// <summary>
		/// A null node is rejected here, so Execute can call it without a check.
		/// </summary>
		public TreeBrowserNodeRefreshCommand( TreeBrowserNodeController node) {
			if ( node == null ) {
				throw new ArgumentNullException( "node" );
			}
			this.node = node;
		}
	}
}

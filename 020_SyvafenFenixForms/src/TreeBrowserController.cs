/*
 * Hosts a tree of node controllers beside a content panel. The panel shows whatever the selected
 * node's worker creates. CreateContent must run first: it builds the view, wires the tree events
 * and fills the root nodes. It then selects the first node, which arranges that node's content.
 * Selection changes ask the current worker whether its content may be removed and cancel the
 * change if not. Each node's worker lives in TreeNode.Tag. After Dispose, public members throw
 * ObjectDisposedException.
 */
using System;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
	public class TreeBrowserController : IContentController, IDisposable
	{
		private TreeBrowserControl view;
		private TreeBrowserNodeController rootController;
		private TreeBrowserControllerTreeNodesBuilder rootNodesBuilder;
		private ImageListMapper iconMapper;
		private ContentArranger contentArranger;
		private bool disposed;

		/// <summary>
		/// Any handler using this must first make sure a node is selected; otherwise it throws.
		/// </summary>
		private TreeBrowserControllerTreeNodeWorker selectedNodeWorker
		{
			get 
			{ 
				if ( view.Tree.SelectedNode == null ) {
					throw new InvalidOperationException( "Null selected node" );
				}
				return nodeWorker( view.Tree.SelectedNode ); 
			}
		}

		#region IContentController Members

		/// <summary>
		/// Each call replaces the view field with a new control. Layout stays suspended while the
		/// tree and content panel are filled.
		/// </summary>
		public Control CreateContent()
		{
			checkDisposedState();

			view = new TreeBrowserControl();

			try 
			{
				view.SuspendLayout();
				buildView();
			} finally {
				view.ResumeLayout();
			}
			return view;
		}


		/// <summary>
		/// Order matters. Events are bound and contentArranger exists before showContent selects a
		/// node, so the resulting AfterSelect can arrange that node's content.
		/// </summary>
		private void buildView()
		{
			bindTreeEvents();
			view.Content.BackColor = ColorScheme.EmptyBackgroundColor;

			// Tree icons are 16×16 with 32-bit colour, and iconMapper assigns images into this
			// list.
			view.IconList.ImageSize = new System.Drawing.Size( 16, 16 );
			view.IconList.ColorDepth = System.Windows.Forms.ColorDepth.Depth32Bit;
			
			view.Tree.ImageList = view.IconList;
			iconMapper = new ImageListMapper( view.IconList );


			// Root nodes are created in the tree's top-level collection from rootController.
			rootNodesBuilder = new TreeBrowserControllerTreeNodesBuilder( 
								view.Tree.Nodes, rootController, iconMapper );

			contentArranger = new ContentArranger( view.Content );
			showContent();
		}

		private void checkDisposedState()
		{
			if ( disposed ) {
				throw new ObjectDisposedException( "TreeBrowserController" );
			}
		}

		private void bindTreeEvents()
		{
			view.Tree.BeforeExpand += new TreeViewCancelEventHandler( tree_BeforeExpand );
			view.Tree.BeforeSelect += new TreeViewCancelEventHandler( tree_BeforeSelect );
			view.Tree.AfterSelect += new TreeViewEventHandler( tree_AfterSelect );
			view.Tree.MouseDown += new MouseEventHandler( tree_MouseDown );
		}

		private void unbindTreeEvents()
		{
			view.Tree.BeforeExpand  -= new TreeViewCancelEventHandler( tree_BeforeExpand );
			view.Tree.BeforeSelect  -= new TreeViewCancelEventHandler( tree_BeforeSelect );
			view.Tree.AfterSelect   -= new TreeViewEventHandler( tree_AfterSelect );
			view.Tree.MouseDown     -= new MouseEventHandler( tree_MouseDown );
		}


		/// <summary>
		/// Selecting node 0 fires BeforeSelect, which returns early because nothing was selected
		/// yet. It then fires AfterSelect, which shows that node's content and path. An empty tree
		/// leaves the panel blank.
		/// </summary>
		private void showContent()
		{
			try 
			{
				view.SuspendLayout();
				rootNodesBuilder.RefreshSubitems();
				
				if ( view.Tree.Nodes.Count > 0 ) {
					view.Tree.SelectedNode = view.Tree.Nodes[0];
				}
				view.Tree.Focus();

			} finally {
				view.ResumeLayout();
			}
		}


		/// <summary>
		/// With no selected node, nothing is shown, so removal is allowed.
		/// </summary>
		public bool CanRemoveContent()
		{
			checkDisposedState();
			if ( view.Tree.SelectedNode == null ) { return true; }
			return selectedNodeWorker.CanRemoveContent();
		}

		public void CleanUpAfterContentRemoved() 
		{
			checkDisposedState();
			if ( view.Tree.SelectedNode == null ) { return; }
			selectedNodeWorker.CleanUpAfterNodeContentRemoved();
		}

		#endregion

		#region Tree events
		/// <summary>
		/// Subnodes are filled each time a node is about to expand, under a wait cursor.
		/// </summary>
		private void tree_BeforeExpand(object sender, TreeViewCancelEventArgs e)
		{
			MouseWaitNotifier waitNotifier = new MouseWaitNotifier();
			try {
				waitNotifier.Started();
				view.SuspendLayout();
				nodeWorker( e.Node ).ExpandSubitems();
			} finally {
				waitNotifier.Finished();
				view.ResumeLayout();
			}
		}

		/// <summary>
		/// Vetoing sets e.Cancel, so the old node stays selected with its content intact. Otherwise
		/// the panel is cleared before the worker cleans up.
		/// </summary>
		private void tree_BeforeSelect( object sender, TreeViewCancelEventArgs e)
		{
			if ( view.Tree.SelectedNode == null ) { return; }

			if ( canRemoveSelectedNodeContent() ) {
				contentArranger.Clear();
				selectedNodeWorker.CleanUpAfterNodeContentRemoved();
			}
			else {
				e.Cancel = true;
			}
		}

		/// <summary>
		/// A node without a worker in its Tag is an error, and the message carries the node's full
		/// path.
		/// </summary>
		private TreeBrowserControllerTreeNodeWorker nodeWorker( TreeNode node )
		{
			if ( node.Tag == null ) {
				throw new InvalidOperationException( 
					String.Format( "Null tag object for node: \"{0}\"", node.FullPath ) );
			}
			return (TreeBrowserControllerTreeNodeWorker)node.Tag;
		}

		/// <summary>
		/// With an empty panel, the worker is not asked.
		/// </summary>
		private bool canRemoveSelectedNodeContent()
		{
			if ( view.Content.Controls.Count == 0 ) { return true; }
			return selectedNodeWorker.CanRemoveContent();
		}
	
		/// <summary>
		/// Also shows the new node's full path as the address text.
		/// </summary>
		private void tree_AfterSelect(object sender, TreeViewEventArgs e)
		{
			contentArranger.Arrange( selectedNodeWorker.CreateContent() );
			showAddress( e.Node );
		}

		private void showAddress( TreeNode node )
		{
			view.AddressText.Text = node.FullPath;
		}

		/// <summary>
		/// Metoda pro zobrazení kontextového menu při RMB kliku na uzlu.
		/// </summary>
		private void tree_MouseDown( object sender, MouseEventArgs e )
		{
			// A right-click opens the context menu of the already selected node, not necessarily
			// the node under the cursor.
			if (e.Button == MouseButtons.Right && view.Tree.SelectedNode != null)
			{
				ContextMenuBuilder.Build(selectedNodeWorker.CreateContextMenu()).Show(view.Tree, e.Location);
			}
		}
		#endregion

		public TreeBrowserController( TreeBrowserNodeController rootController )
		{
			this.rootController = rootController;
		}

		#region IDisposable 

		public void Dispose()
		{
            Dispose(true);
			GC.SuppressFinalize(this);
		}

		/// <summary>
		/// Only the managed path unbinds events and disposes the view. The finalizer path just
		/// marks the object disposed, and so does a repeated call.
		/// </summary>
		protected virtual void Dispose( bool disposing ) {
			if ( ! disposed ) {
				if ( disposing ) {
					if ( view != null ) {
						unbindTreeEvents();
						view.Dispose();
						view = null;
					}
					rootController = null;
					rootNodesBuilder = null;
					iconMapper = null;
					contentArranger = null;
				}
			}
			disposed = true;
		}

		~TreeBrowserController()
		{
			Dispose( false );
		}

		#endregion
		
	}
}

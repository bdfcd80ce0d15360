/*
 * Command that asks a tree browser node controller to refresh its subitems, which raises that
 * node's RefreshSubitemsRequired event unless RefreshSubitems is overridden.
 */
using System;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms
{
    class TreeBrowserNodeRefreshCommand : ICommand
    {
        private TreeBrowserNodeController controller;
        
        public void Execute()
        {
            controller.RefreshSubitems();
        }

        public TreeBrowserNodeRefreshCommand(TreeBrowserNodeController controller)
        {
            if (controller == null)
            {
                throw new ArgumentNullException("controller");
            }
            this.controller = controller;
        }
    }
}

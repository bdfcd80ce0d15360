/*
 * Supplies placeholder content: a blank panel that can always be removed and needs no cleanup
 * after removal.
 */
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms
{
    public class EmptyContentController : IContentController
    {
        public Control CreateContent()
        {
            return new Panel();
        }

        public bool CanRemoveContent()
        {
            return true;
        }

        public void CleanUpAfterContentRemoved()
        {
        }

        public EmptyContentController()
        {
        }
    }
}

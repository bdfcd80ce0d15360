/*
 * Composes a list controller and a detail controller into one piece of content, with the list in
 * the top panel and the detail in the bottom, both docked to fill. When the list's current item
 * changes, the detail is asked to show that item. Removal is allowed only when both parts allow
 * it, and cleanup is passed to both, master first. Master and Detail must both be set before
 * CreateContent or before the master reports a change.
 */
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms
{
    public class MasterDetailController<T> : IContentController
    {
        #region Props
        
        private IListContentController<T> master;
        
        private IDetailContentController<T> detail;
        
        public IListContentController<T> Master
        {
            get
            {
                return master;
            }
            // Subscribes to the assigned master's CurrentItemChanged, so a null value cannot be
            // assigned: the subscription dereferences it.
            set
            {
                master = value;
                master.CurrentItemChanged += masterCurrentItemChangedEventHandler;
            }
        }

        /// <summary>
        /// Relies on Detail being set by the time the master reports a change; the item may be
        /// default(T) when the master has no current row.
        /// </summary>
        private void masterCurrentItemChangedEventHandler(object sender, CurrentItemChangedEventArgs<T> e)
        {
            detail.ChangeDataInContentFor(e.CurrentItem);
        }
        
        public IDetailContentController<T> Detail
        {
            get
            {
                return detail;
            }
            set
            {
                detail = value;
            }
        }
        
        #endregion
        
        public Control CreateContent()
        {
            MasterDetailControl content = new MasterDetailControl();

            fillPanel(content.MasterPanel, master.CreateContent());
            fillPanel(content.DetailPanel, detail.CreateContent());
            
            return content;
        }
        
        private void fillPanel(Panel container, Control content)
        {
            container.Controls.Add(content);
            content.Dock = DockStyle.Fill;
        }
        
        public bool CanRemoveContent()
        {
            // The && short-circuits, so the detail is not asked when the master refuses.
            return master.CanRemoveContent() && detail.CanRemoveContent();
        }
        
        public void CleanUpAfterContentRemoved()
        {
            master.CleanUpAfterContentRemoved();
            detail.CleanUpAfterContentRemoved();
        }
    }
}

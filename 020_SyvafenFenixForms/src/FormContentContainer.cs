/*
 * Wraps a WinForms Form as a content container: it sets the form's title and icon, docks one
 * control inside it sized to that control, and shows the form. When the form closes, the container
 * raises its own Closed event and then disposes itself, which detaches the handler, disposes the
 * form and clears the reference. After that the form reference is null, so ArrangeContent and Show
 * work only while the form has not yet closed.
 */
using System;
using System.Windows.Forms;
using System.Drawing;

namespace Syvafen.Fenix.Forms
{
    public class FormContentContainer : IContentContainer, IDisposable
    {
        private Form container;

        private TextWithIcon title;

        internal Form FormContainer
        {
            get
            {
                return container;
            }
        }

        public object Container
        {
            get
            {
                return container;
            }
        }

        public void ChangeTitle(TextWithIcon title)
        {
            // Stores a new TextWithIcon built from the passed text and icon; the form itself is
            // updated only while it still exists, so a call after disposal changes nothing
            // visible.
            this.title = new TextWithIcon(title.Text, title.Icon);
            if (container != null)
            {
                container.Icon = title.Icon;
                container.Text = title.Text;
            }
        }

        public void ArrangeContent(Control content)
        {
            container.Controls.Add(content);
            // Sizes the client area to the content's current size before docking, so the form
            // opens exactly as large as the content; Fill then keeps the two matched when the form
            // is resized.
            container.ClientSize = content.Size;
            content.Dock = DockStyle.Fill;
        }

        public void Show()
        {
            container.Show();
        }

        public event EventHandler Closed;

        protected void OnClosed(EventArgs e)
        {
            if (Closed != null)
            {
                Closed(this, e);
            }
        }

        /// <summary>
        /// Subscribers are notified first, while the form reference is still set; Dispose then
        /// detaches this handler and releases the form.
        /// </summary>
        public void FormClosedHandler(object sender, FormClosedEventArgs e)
        {
            OnClosed(new EventArgs());
            Dispose();
        }

        public FormContentContainer(Form container)
        {
            this.container = container;
            activateCloseHandler();
        }

        public FormContentContainer()
        {
            container = new Form();
            activateCloseHandler();
        }

        /// <summary>
        /// Unlike the constructors, attaches no FormClosed handler, so closing this form neither
        /// raises Closed nor disposes the container.
        /// </summary>
        protected void SetContainerWithoutHandlingEvents(Form container)
        {
            this.container = container;
        }

        private void activateCloseHandler()
        {
            container.FormClosed += FormClosedHandler;
        }

        private bool disposed = false;

        ~FormContentContainer()
        {
            Dispose(false);
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Only the explicit Dispose path releases the form; the finalizer's call with disposing
        /// false does nothing, and the disposed flag turns repeat calls into no-ops.
        /// </summary>
        protected virtual void Dispose(Boolean disposing)
        {
            if (disposing && !disposed)
            {
                container.FormClosed -= FormClosedHandler;
                container.Dispose();
                container = null;
                disposed = true;
            }
        }
    }
}

using System;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
    /// <summary>
    /// <para>Represents the implementation of <see cref="IDialogContentContainer"/> 
    /// by the <see cref="FormDialog"/>.</para>
    /// 
    /// <para>
    /// Note: To prevent memory leaks the disposing redirection has to be implemented (handling the 
    /// unregistering the event handlers - see the <see cref="AcceptCommand"/> event handlers.
    /// </para>
    /// </summary>
    public class FormDialogContentContainer : IDialogContentContainer, IDisposable {

        private FormDialog container;
        private TextWithIcon title;
        private bool disposed = false;

        internal FormDialog FormContainer {
            get {
                return container;
            }
        }

        #region IDialogContainer Members

        /// <summary>
        /// <see cref="IDialogContentContainer.Container">Returns</see> the <see cref="FormDialog">container</see>.
        /// </summary>
        public object Container {
            get { return container; }
        }

        /// <summary>
        /// <see cref="IDialogContentContainer.ChangeTitle">Changes</see> 
        /// the <see cref="FormDialog.Text">tittle</see> and the 
        /// <see cref="FormDialog.Icon">icon</see> of the <see cref="Container"/>.
        /// </summary>
        /// <param name="title">title defined by the <see cref="TextWithIcon">text</see> and an <see cref="TextWithIcon.Icon">icon</see> </param>
        public void ChangeTitle(TextWithIcon title) {
            this.title = new TextWithIcon(title.Text, title.Icon);
            // container is null after Dispose; then only the stored title changes.
            if (container != null) {
                container.Icon = title.Icon;
                container.Text = title.Text;
            }
        }

        /// <summary>
        /// <see cref="IDialogContentContainer.ArrangeContent">Places</see> 
        /// the controll into the <see cref="Content">content container</see>.
        /// 
        /// @see IDialogContainer::ArrangeContent
        /// </summary>
        /// <param name="content">arranged content of the dialog</param>
        public void ArrangeContent(Control content) {
            // The content is added before resizing, and Dock is set last, so the content's own
            // Width and Height decide the dialog size before Fill stretches it.
            container.Content.Controls.Add(content);

            // The form changes by the difference between the content panel's client size and the
            // content size, so the content fits exactly. For example, a 605 high form, a 517 high
            // panel and 300 high content give 605 - 517 + 300 = 388.
            container.Height = container.Height - container.Content.ClientSize.Height + content.Height;
            container.Width = container.Width - container.Content.ClientSize.Width + content.Width;

            content.Dock = DockStyle.Fill;
        }

        /// <summary>
        /// <see cref="IDialogContentContainer.ShowDialog">Shows</see> the 
        /// <see cref="FormDialog">container</see> as a <see cref="Form.ShowDialog">modal dialog</see>.
        /// </summary>
        public DialogResult ShowDialog() {
            // Any earlier Click handler is removed first, so only one stays bound.
            unbindEvents();
            bindEvents();
            return container.ShowDialog();
        }

        #endregion

        private void bindEvents() {
            container.AcceptCommand.Click += new EventHandler(AcceptCommand_Click);
        }

        private void unbindEvents() {
            container.AcceptCommand.Click -= new EventHandler(AcceptCommand_Click);
        }

        private void AcceptCommand_Click(object sender, EventArgs e) {
            // AcceptCommand has no DialogResult of its own, so the dialog closes with OK only
            // after the user answers Yes; No leaves the dialog open for further editing. Enter
            // reaches this handler too, because AcceptCommand is the form's AcceptButton.
            if (DialogResult.Yes == MessageBox.Show("Opravdu uložit?", "Potvrzení změn", MessageBoxButtons.YesNo, MessageBoxIcon.Question)) {
                // OK is the result ShowEditDialogCommand needs in order to save.
                container.DialogResult = DialogResult.OK;
                container.Close();
            }
        }

        /// <summary>
        /// Constructor of the <see cref="FormDialogContentContainer">dialog container</see>.
        /// </summary>
        /// <param name="container">container - <see cref="FormDialog">form dialog</see></param>
        public FormDialogContentContainer(FormDialog container) {
            this.container = container;
        }

        /// <summary>
        /// Constructor of the <see cref="FormDialogContentContainer">dialog container</see>.
        /// 
        /// Creates magically the an <see cref="FormDialog">using</see> the default constructor of the <see cref="FormDialog"/>.
        /// </summary>
        public FormDialogContentContainer() {
             container = new FormDialog();
        }

        /// <summary>
        /// Assigns without binding or unbinding handlers; a handler already bound to the previous
        /// form stays bound there.
        /// </summary>
        protected void SetContainerWithoutHandlingEvents(FormDialog container) {
            this.container = container;
        }

        #region Manual implementation of disposing pattern

        /// <summary>
        /// The finalizer passes false, which releases nothing, because the form and its handlers
        /// must not be touched from the finalizer thread.
        /// </summary>
        ~FormDialogContentContainer() {
            Dispose(false);
        }

        /// <summary>
        /// Disposes the memory resources.
        /// </summary>
        public void Dispose() {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// Manages and unmanaged resources deallocation based on the <paramref name="disposing">parameter</paramref>
        /// </summary>
        /// <param name="disposing">
        /// If <c>True</c> the managed and unmanaged resources are deallocated,
        /// in other cas only unmanaged resources are deallocated (the finalizer does need to
        /// deallocate event handlers and so called managed resources (C# translate the managed resources identifier as null pointers).
        /// </param>
        protected virtual void Dispose(bool disposing) {
            // disposed makes repeated calls harmless; without it a second call would use the
            // container already set to null.
            if (disposing && !disposed) {
                // Handlers are removed before the form is disposed, while container is still set.
                unbindEvents();
                container.Dispose();
                // A null container makes ChangeTitle skip the form from now on.
                this.container = null;
                disposed = true;
            }
        }
        #endregion
    }
}

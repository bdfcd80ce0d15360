using System;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
    public partial class FormDialog : Form {

        public FormDialog() {
            InitializeComponent();
        }

        #region Generated comments

        /// <summary>
        /// <para>This member overrides <see cref="System.Windows.Forms.Control"/>.<see cref="System.Windows.Forms.Control.Dispose(System.Boolean)"/>.</para>
        /// <para>
        /// Just calls the base implementation. This class doesn't need to handle the custom resources - therefore 
        /// there is no call to the private Dispose method as usual.
        /// </para>
        /// 
        /// <para>
        /// <b>For more help</b> see the <see cref="FormsDisposePattern"/> concept.
        /// </para>
        /// </summary>
        /// <param name="disposing">
        /// If <c>True</c> the managed and unmanaged resources are deallocated,
        /// in other cas only unmanaged resources are deallocated (the finalizer does need to
        /// deallocate event handlers and so called managed resources).</param>
        #endregion
        protected override void Dispose(bool disposing) {
            // components stays null unless the designer adds components that need it, hence the
            // null check.
            if (disposing && (components != null)) {
                components.Dispose();
            }
            // Base disposal also disposes child controls such as Content and whatever content was
            // placed in it.
            base.Dispose(disposing);
        }

    }
}

/*
 * Places a control into a panel so that it fills it, or empties the panel by disposing every
 * child. Both operations suspend the panel's layout and resume it in a finally block, so layout
 * resumes even if adding or disposing throws.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
    /// <summary>
    /// Content is arranged in a specified <see cref="Panel">container</see>.
    /// </summary>
    public class ContentArranger {

        private Panel container;

        /// <summary>
        /// Content is arranged in specified container.
        /// </summary>
        /// <param name="content"></param>
        public void Arrange(Control content) {
            try {
                container.SuspendLayout();
                placeContent(content);
            } finally {
                container.ResumeLayout();
            }
        }

        private void placeContent(Control content) {
            // Null content leaves the panel's children unchanged.
            if(content != null) {
                container.Controls.Add(content);
                content.Dock = DockStyle.Fill;
            }
        }

        /// <summary>
        /// Content is cleared.
        /// </summary>
        public void Clear() {
            try {
                container.SuspendLayout();
                clearContentControls();
            } finally {
                container.ResumeLayout();
            }
        }

        private void clearContentControls() {
            // Children are copied to an array first because disposing a control removes it from
            // its parent's Controls collection, which would disturb iteration over that live
            // collection.
            Control[] controls = new Control[container.Controls.Count];
            container.Controls.CopyTo(controls, 0);
            foreach (Control control in controls) {
                control.Dispose();
            }
            container.Controls.Clear();
        }

        public ContentArranger(Panel container) {
            if(container == null) {
                throw new ArgumentNullException("container");
            }
            this.container = container;
        }

    }

}

using System.Drawing;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms {
    #region straight generated component
    partial class FormDialog {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Command (button control) that handles the accepting procedure of the dialog.
        /// </summary>
        /// <remarks>
        /// If you implement the document generator use the standard comment blocks <code> /// &lt;summary&gt; ....
        /// </code>
        /// </remarks>
        internal System.Windows.Forms.Button AcceptCommand;

        /// <summary>
        /// Command (button control) that handles the canceling procedure to handle the dialog.
        /// </summary>
        private System.Windows.Forms.Button CancelCommand;

        /// <summary>
        /// Panel presents the content of the dialog.
        /// </summary>
        protected internal System.Windows.Forms.Panel Content;

        private System.Windows.Forms.Panel buttonsContainer;

        #region Component Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent() {
            this.buttonsContainer = new System.Windows.Forms.Panel();
            this.AcceptCommand = new System.Windows.Forms.Button();
            this.CancelCommand = new System.Windows.Forms.Button();
            this.Content = new System.Windows.Forms.Panel();
            this.buttonsContainer.SuspendLayout();
            this.SuspendLayout();
            // 
            // buttonsContainer
            // 
            this.buttonsContainer.Controls.Add(this.AcceptCommand);
            this.buttonsContainer.Controls.Add(this.CancelCommand);
            this.buttonsContainer.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.buttonsContainer.Location = new System.Drawing.Point(0, 517);
            this.buttonsContainer.Name = "buttonsContainer";
            this.buttonsContainer.Size = new System.Drawing.Size(792, 49);
            this.buttonsContainer.TabIndex = 0;
            // 
            // AcceptCommand
            // 
            this.AcceptCommand.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.AcceptCommand.Location = new System.Drawing.Point(625, 14);
            this.AcceptCommand.Name = "AcceptCommand";
            this.AcceptCommand.Size = new System.Drawing.Size(75, 23);
            this.AcceptCommand.TabIndex = 1;
            this.AcceptCommand.Text = "OK";
            this.AcceptCommand.UseVisualStyleBackColor = true;
            // 
            // CancelCommand
            // 
            this.CancelCommand.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.CancelCommand.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.CancelCommand.Location = new System.Drawing.Point(706, 14);
            this.CancelCommand.Name = "CancelCommand";
            this.CancelCommand.Size = new System.Drawing.Size(75, 23);
            this.CancelCommand.TabIndex = 0;
            this.CancelCommand.Text = "Storno";
            this.CancelCommand.UseVisualStyleBackColor = true;
            // 
            // Content
            // 
            this.Content.Dock = System.Windows.Forms.DockStyle.Fill;
            this.Content.Location = new System.Drawing.Point(0, 0);
            this.Content.Name = "Content";
            this.Content.Size = new System.Drawing.Size(792, 517);
            this.Content.TabIndex = 1;
            // 
            // FormDialog
            // 
            this.AcceptButton = this.AcceptCommand;
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.CancelButton = this.CancelCommand;
            this.ClientSize = new System.Drawing.Size(792, 566);
            this.Controls.Add(this.Content);
            this.Controls.Add(this.buttonsContainer);
            this.MinimumSize = new System.Drawing.Size(300, 200);
            this.Name = "FormDialog";
            this.buttonsContainer.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
    #endregion
}

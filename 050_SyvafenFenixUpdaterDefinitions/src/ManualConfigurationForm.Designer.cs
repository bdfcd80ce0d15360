namespace Syvafen.Fenix.Updater.Definitions
{
    partial class ManualConfigurationForm
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private System.Windows.Forms.SplitContainer scProducts;
        private System.Windows.Forms.SplitContainer scButtons;
        private System.Windows.Forms.TreeView twConfiguration;
        private System.Windows.Forms.Button btnCancel;
        private System.Windows.Forms.Button btnOK;
        private System.Windows.Forms.GroupBox gbLine;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }

            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.scProducts = new System.Windows.Forms.SplitContainer();
            this.twConfiguration = new System.Windows.Forms.TreeView();
            this.scButtons = new System.Windows.Forms.SplitContainer();
            this.gbLine = new System.Windows.Forms.GroupBox();
            this.btnCancel = new System.Windows.Forms.Button();
            this.btnOK = new System.Windows.Forms.Button();
            this.scProducts.Panel1.SuspendLayout();
            this.scProducts.SuspendLayout();
            this.scButtons.Panel2.SuspendLayout();
            this.scButtons.SuspendLayout();
            this.SuspendLayout();
            //
            // scProducts
            //
            this.scProducts.Dock = System.Windows.Forms.DockStyle.Fill;
            this.scProducts.Location = new System.Drawing.Point(0, 0);
            this.scProducts.Name = "scProducts";
            //
            // scProducts.Panel1
            //
            this.scProducts.Panel1.Controls.Add(this.twConfiguration);
            this.scProducts.Size = new System.Drawing.Size(801, 367);
            this.scProducts.SplitterDistance = 224;
            this.scProducts.TabIndex = 1;
            //
            // twConfiguration
            //
            this.twConfiguration.Dock = System.Windows.Forms.DockStyle.Fill;
            this.twConfiguration.Location = new System.Drawing.Point(0, 0);
            this.twConfiguration.Name = "twConfiguration";
            this.twConfiguration.Size = new System.Drawing.Size(224, 367);
            this.twConfiguration.TabIndex = 0;
            this.twConfiguration.AfterSelect += new System.Windows.Forms.TreeViewEventHandler(this.twConfiguration_AfterSelect);
            this.twConfiguration.BeforeSelect += new System.Windows.Forms.TreeViewCancelEventHandler(this.twConfiguration_BeforeSelect);
            //
            // scButtons
            //
            this.scButtons.Dock = System.Windows.Forms.DockStyle.Bottom;
            this.scButtons.Location = new System.Drawing.Point(0, 313);
            this.scButtons.Name = "scButtons";
            //
            // scButtons.Panel2
            //
            this.scButtons.Panel2.Controls.Add(this.gbLine);
            this.scButtons.Panel2.Controls.Add(this.btnCancel);
            this.scButtons.Panel2.Controls.Add(this.btnOK);
            this.scButtons.Size = new System.Drawing.Size(801, 54);
            this.scButtons.SplitterDistance = 226;
            this.scButtons.TabIndex = 2;
            //
            // gbLine
            //
            this.gbLine.Dock = System.Windows.Forms.DockStyle.Top;
            this.gbLine.Enabled = false;
            this.gbLine.ForeColor = System.Drawing.SystemColors.Control;
            this.gbLine.Location = new System.Drawing.Point(0, 0);
            this.gbLine.Margin = new System.Windows.Forms.Padding(5);
            this.gbLine.Name = "gbLine";
            this.gbLine.Padding = new System.Windows.Forms.Padding(1);
            this.gbLine.Size = new System.Drawing.Size(571, 2);
            this.gbLine.TabIndex = 3;
            this.gbLine.TabStop = false;
            //
            // btnCancel
            //
            this.btnCancel.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel;
            this.btnCancel.Location = new System.Drawing.Point(484, 19);
            this.btnCancel.Name = "btnCancel";
            this.btnCancel.Size = new System.Drawing.Size(75, 23);
            this.btnCancel.TabIndex = 1;
            this.btnCancel.Text = "Cancel";
            this.btnCancel.UseVisualStyleBackColor = true;
            //
            // btnOK
            //
            this.btnOK.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
            this.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK;
            this.btnOK.Location = new System.Drawing.Point(403, 19);
            this.btnOK.Name = "btnOK";
            this.btnOK.Size = new System.Drawing.Size(75, 23);
            this.btnOK.TabIndex = 0;
            this.btnOK.Text = "OK";
            this.btnOK.UseVisualStyleBackColor = true;
            this.btnOK.Click += new System.EventHandler(this.btnOK_Click);
            //
            // ManualConfigurationForm
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(801, 367);
            this.Controls.Add(this.scButtons);
            this.Controls.Add(this.scProducts);
            this.Name = "ManualConfigurationForm";
            this.Text = "Nastavení";
            this.scProducts.Panel1.ResumeLayout(false);
            this.scProducts.ResumeLayout(false);
            this.scButtons.Panel2.ResumeLayout(false);
            this.scButtons.ResumeLayout(false);
            this.ResumeLayout(false);

        }

        #endregion
    }
}

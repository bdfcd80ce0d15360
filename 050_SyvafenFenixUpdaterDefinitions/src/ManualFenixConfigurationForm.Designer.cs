using Syvafen.Fenix.Updater.Definitions.Fenix;

namespace Syvafen.Fenix.Updater.Definitions
{
    partial class ManualFenixConfigurationForm
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private System.Windows.Forms.TextBox txtFolder;
        private System.Windows.Forms.Button btnFeatureLicenseKey;
        private System.Windows.Forms.TextBox txtFeatureLicenseKey;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.MaskedTextBox mtxtVersion;
        private System.Windows.Forms.Button btnFolder;
        private System.Windows.Forms.Label label2;
        private System.Windows.Forms.Label label3;
        private System.Windows.Forms.FolderBrowserDialog folderBrowserDialog1;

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
            this.txtFolder = new System.Windows.Forms.TextBox();
            this.btnFeatureLicenseKey = new System.Windows.Forms.Button();
            this.txtFeatureLicenseKey = new System.Windows.Forms.TextBox();
            this.label1 = new System.Windows.Forms.Label();
            this.mtxtVersion = new System.Windows.Forms.MaskedTextBox();
            this.btnFolder = new System.Windows.Forms.Button();
            this.label2 = new System.Windows.Forms.Label();
            this.label3 = new System.Windows.Forms.Label();
            this.folderBrowserDialog1 = new System.Windows.Forms.FolderBrowserDialog();
            this.SuspendLayout();
            //
            // txtFolder
            //
            this.txtFolder.Location = new System.Drawing.Point(126, 26);
            this.txtFolder.Name = "txtFolder";
            this.txtFolder.Size = new System.Drawing.Size(354, 20);
            this.txtFolder.TabIndex = 18;
            //
            // btnFeatureLicenseKey
            //
            this.btnFeatureLicenseKey.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.btnFeatureLicenseKey.Location = new System.Drawing.Point(384, 82);
            this.btnFeatureLicenseKey.Name = "btnFeatureLicenseKey";
            this.btnFeatureLicenseKey.Size = new System.Drawing.Size(38, 20);
            this.btnFeatureLicenseKey.TabIndex = 17;
            this.btnFeatureLicenseKey.Text = "...";
            this.btnFeatureLicenseKey.UseCompatibleTextRendering = true;
            this.btnFeatureLicenseKey.UseVisualStyleBackColor = true;
            this.btnFeatureLicenseKey.Click += new System.EventHandler(this.btnFeatureLicenseKey_Click);
            //
            // txtFeatureLicenseKey
            //
            this.txtFeatureLicenseKey.Location = new System.Drawing.Point(126, 82);
            this.txtFeatureLicenseKey.Name = "txtFeatureLicenseKey";
            this.txtFeatureLicenseKey.Size = new System.Drawing.Size(252, 20);
            this.txtFeatureLicenseKey.TabIndex = 16;
            //
            // label1
            //
            this.label1.AutoSize = true;
            this.label1.Location = new System.Drawing.Point(24, 86);
            this.label1.Name = "label1";
            this.label1.Size = new System.Drawing.Size(45, 13);
            this.label1.TabIndex = 15;
            this.label1.Text = "Licence";
            //
            // mtxtVersion
            //
            this.mtxtVersion.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt;
            this.mtxtVersion.Location = new System.Drawing.Point(126, 55);
            this.mtxtVersion.Mask = "0.00";
            this.mtxtVersion.Name = "mtxtVersion";
            this.mtxtVersion.Size = new System.Drawing.Size(58, 20);
            this.mtxtVersion.TabIndex = 14;
            this.mtxtVersion.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt;
            //
            // btnFolder
            //
            this.btnFolder.Font = new System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
            this.btnFolder.Location = new System.Drawing.Point(494, 26);
            this.btnFolder.Name = "btnFolder";
            this.btnFolder.Size = new System.Drawing.Size(38, 20);
            this.btnFolder.TabIndex = 13;
            this.btnFolder.Text = "...";
            this.btnFolder.UseCompatibleTextRendering = true;
            this.btnFolder.UseVisualStyleBackColor = true;
            this.btnFolder.Click += new System.EventHandler(this.btnFolder_Click);
            //
            // label2
            //
            this.label2.AutoSize = true;
            this.label2.Location = new System.Drawing.Point(24, 58);
            this.label2.Name = "label2";
            this.label2.Size = new System.Drawing.Size(34, 13);
            this.label2.TabIndex = 12;
            this.label2.Text = "Verze";
            //
            // label3
            //
            this.label3.AutoSize = true;
            this.label3.Location = new System.Drawing.Point(24, 30);
            this.label3.Name = "label3";
            this.label3.Size = new System.Drawing.Size(84, 13);
            this.label3.TabIndex = 11;
            this.label3.Text = "Složka instalace";
            //
            // ManualFenixConfigurationForm
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.txtFolder);
            this.Controls.Add(this.btnFeatureLicenseKey);
            this.Controls.Add(this.txtFeatureLicenseKey);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.mtxtVersion);
            this.Controls.Add(this.btnFolder);
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label3);
            this.Name = "ManualFenixConfigurationForm";
            this.Size = new System.Drawing.Size(564, 300);
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}

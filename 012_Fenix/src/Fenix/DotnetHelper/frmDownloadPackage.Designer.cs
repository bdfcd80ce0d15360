namespace Fenix.DotnetHelper
{
    partial class frmDownloadPackage
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        public System.Windows.Forms.ProgressBar pgbDownload;
        private System.Windows.Forms.Label lblDownloadMsg;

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
            this.pgbDownload = new System.Windows.Forms.ProgressBar();
            this.lblDownloadMsg = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // pgbDownload
            // 
            this.pgbDownload.Location = new System.Drawing.Point(13, 88);
            this.pgbDownload.Maximum = 500;
            this.pgbDownload.Name = "pgbDownload";
            this.pgbDownload.Size = new System.Drawing.Size(460, 17);
            this.pgbDownload.Step = 1;
            this.pgbDownload.TabIndex = 5;
            // 
            // lblDownloadMsg
            // 
            this.lblDownloadMsg.Location = new System.Drawing.Point(16, 17);
            this.lblDownloadMsg.Name = "lblDownloadMsg";
            this.lblDownloadMsg.Size = new System.Drawing.Size(455, 56);
            this.lblDownloadMsg.TabIndex = 6;
            this.lblDownloadMsg.TextAlign = System.Drawing.ContentAlignment.MiddleCenter;
            // 
            // frmDownloadPackage
            // 
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.ClientSize = new System.Drawing.Size(485, 125);
            this.ControlBox = false;
            this.Controls.Add(this.lblDownloadMsg);
            this.Controls.Add(this.pgbDownload);
            this.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle;
            this.MaximizeBox = false;
            this.Name = "frmDownloadPackage";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Activated += new System.EventHandler(this.frmDownloadPackage_Activated);
            this.Load += new System.EventHandler(this.frmDownloadPackage_Load);
            this.ResumeLayout(false);

        }

        #endregion
    }
}

namespace Syvafen.Fenix.UpdateService
{
    using System.Drawing;
    using System.Windows.Forms;

    partial class frmProcessWatch
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private System.Windows.Forms.ProgressBar pgbInstall;
        private System.Windows.Forms.Panel pnlActions;
        private System.Windows.Forms.CheckedListBox chkActions;
        private System.Windows.Forms.Label lblInfo;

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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmProcessWatch));
            pgbInstall = new ProgressBar();
            pnlActions = new Panel();
            chkActions = new CheckedListBox();
            lblInfo = new Label();
            pnlActions.SuspendLayout();
            SuspendLayout();
            // 
            // pgbInstall
            // 
            pgbInstall.BackColor = SystemColors.Window;
            pgbInstall.Location = new Point(69, 477);
            pgbInstall.Name = "pgbInstall";
            pgbInstall.Size = new Size(423, 10);
            pgbInstall.Style = ProgressBarStyle.Continuous;
            pgbInstall.TabIndex = 1;
            // 
            // pnlActions
            // 
            pnlActions.Controls.Add(chkActions);
            pnlActions.Enabled = false;
            pnlActions.Location = new Point(69, 124);
            pnlActions.Name = "pnlActions";
            pnlActions.Size = new Size(425, 25);
            pnlActions.TabIndex = 2;
            // 
            // chkActions
            // 
            chkActions.BackColor = Color.White;
            chkActions.BorderStyle = BorderStyle.None;
            chkActions.FormattingEnabled = true;
            chkActions.Location = new Point(-1, 0);
            chkActions.Name = "chkActions";
            chkActions.Size = new Size(423, 285);
            chkActions.TabIndex = 1;
            // 
            // lblInfo
            // 
            lblInfo.BackColor = Color.White;
            lblInfo.Location = new Point(69, 418);
            lblInfo.Name = "lblInfo";
            lblInfo.Size = new Size(423, 50);
            lblInfo.TabIndex = 3;
            // 
            // frmProcessWatch
            // 
            AutoScaleDimensions = new SizeF(6F, 13F);
            AutoScaleMode = AutoScaleMode.Font;
            BackColor = SystemColors.Window;
            BackgroundImage = global::Syvafen.Fenix.UpdateService.Properties.Resources.LogonScreenFenix;
            BackgroundImageLayout = ImageLayout.Zoom;
            ClientSize = new Size(779, 513);
            ControlBox = false;
            Controls.Add(lblInfo);
            Controls.Add(pnlActions);
            Controls.Add(pgbInstall);
            DoubleBuffered = true;
            FormBorderStyle = FormBorderStyle.None;
            Icon = (System.Drawing.Icon)resources.GetObject("$this.Icon");
            Name = "frmProcessWatch";
            StartPosition = FormStartPosition.CenterScreen;
            Text = "Aktualizace produktu HELIOS Fenix";
            Load += new System.EventHandler(frmProcessWatch_Load);
            pnlActions.ResumeLayout(false);
            ResumeLayout(false);
        }

        #endregion
    }
}

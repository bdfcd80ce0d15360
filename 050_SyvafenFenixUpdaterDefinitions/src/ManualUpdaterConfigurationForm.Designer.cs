using Syvafen.Fenix.Updater.Definitions.Updater;

namespace Syvafen.Fenix.Updater.Definitions
{
    partial class ManualUpdaterConfigurationForm
    {
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        private System.Windows.Forms.Label lInterval;
        private System.Windows.Forms.NumericUpDown nUDInterval;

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
            this.lInterval = new System.Windows.Forms.Label();
            this.nUDInterval = new System.Windows.Forms.NumericUpDown();
            ((System.ComponentModel.ISupportInitialize)(this.nUDInterval)).BeginInit();
            this.SuspendLayout();
            //
            // lInterval
            //
            this.lInterval.AutoSize = true;
            this.lInterval.Location = new System.Drawing.Point(24, 30);
            this.lInterval.Name = "lInterval";
            this.lInterval.Size = new System.Drawing.Size(157, 13);
            this.lInterval.TabIndex = 0;
            this.lInterval.Text = "Interval časového spouštění [h]";
            //
            // nUDInterval
            //
            this.nUDInterval.Location = new System.Drawing.Point(200, 26);
            this.nUDInterval.Name = "nUDInterval";
            this.nUDInterval.Size = new System.Drawing.Size(44, 20);
            this.nUDInterval.TabIndex = 1;
            //
            // ManualUpdaterConfigurationForm
            //
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.nUDInterval);
            this.Controls.Add(this.lInterval);
            this.Name = "ManualUpdaterConfigurationForm";
            this.Size = new System.Drawing.Size(564, 300);
            ((System.ComponentModel.ISupportInitialize)(this.nUDInterval)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

    }
}

/*
 * Read-only viewer that shows already loaded log text in a rich text box, with the file name
 * appended to the window title; the close button carries DialogResult.Cancel, so it closes the
 * form when shown as a dialog.
 */
using System;
using System.Windows.Forms;

namespace Syvafen.Fenix.Updater.Definitions {
  public class LogFileForm : Form {
    private System.Windows.Forms.SplitContainer scLogFile;
    private System.Windows.Forms.RichTextBox rtbLogFile;
    private System.Windows.Forms.Button btnClose;
    private System.ComponentModel.IContainer components;

    /// <summary>
    /// Jméno logovacího souboru
    /// </summary>
    private String contentLog = String.Empty;

    /// <summary>
    /// Konstruktor formuláře prohlížení logu
    /// </summary>
    /// <param name="nameLogFile">Jméno souboru logu</param>
    /// <param name="contentLogFile">Obsah souboru logu</param>
    public LogFileForm(String nameLogFile, String contentLogFile) {
      // InitializeComponent must run first, because it creates rtbLogFile, which refreshForm
      // writes to, and sets the base title that the name is appended to.
      InitializeComponent();
      contentLog = contentLogFile;
      this.Text = this.Text + " " + nameLogFile;
      refreshForm();
    }

    /// <summary>
    /// Znovu zobrazí okno s informacemi
    /// </summary>
    private void refreshForm() {
      rtbLogFile.Text = contentLog;
    }

    /// <summary>
    /// Clean up any resources being used.
    /// </summary>
    protected override void Dispose(bool disposing) {
      // InitializeComponent does not assign components, so the null check skips it and
      // base.Dispose does the work.
      if (disposing && (components != null)) {
        components.Dispose();
      }
      base.Dispose(disposing);
    }

    #region Windows Form Designer generated code

    /// <summary>
    /// Required method for Designer support - do not modify
    /// the contents of this method with the code editor.
    /// </summary>
    private void InitializeComponent() {
      this.scLogFile = new System.Windows.Forms.SplitContainer();
      this.rtbLogFile = new System.Windows.Forms.RichTextBox();
      this.btnClose = new System.Windows.Forms.Button();
      this.scLogFile.Panel1.SuspendLayout();
      this.scLogFile.Panel2.SuspendLayout();
      this.scLogFile.SuspendLayout();
      this.SuspendLayout();
      // 
      // scLogFile
      // 
      this.scLogFile.Dock = System.Windows.Forms.DockStyle.Fill;
      this.scLogFile.FixedPanel = System.Windows.Forms.FixedPanel.Panel2;
      this.scLogFile.Location = new System.Drawing.Point(0, 0);
      this.scLogFile.Name = "scLogFile";
      this.scLogFile.Orientation = System.Windows.Forms.Orientation.Horizontal;
      // 
      // scLogFile.Panel1
      // 
      this.scLogFile.Panel1.Controls.Add(this.rtbLogFile);
      // 
      // scLogFile.Panel2
      // 
      this.scLogFile.Panel2.Controls.Add(this.btnClose);
      this.scLogFile.Size = new System.Drawing.Size(596, 430);
      this.scLogFile.SplitterDistance = 386;
      this.scLogFile.TabIndex = 0;
      // 
      // rtbLogFile
      // 
      this.rtbLogFile.Dock = System.Windows.Forms.DockStyle.Fill;
      this.rtbLogFile.Location = new System.Drawing.Point(0, 0);
      this.rtbLogFile.Name = "rtbLogFile";
      this.rtbLogFile.ReadOnly = true;
      this.rtbLogFile.Size = new System.Drawing.Size(596, 386);
      this.rtbLogFile.TabIndex = 0;
      this.rtbLogFile.Text = "";
      // 
      // btnClose
      // 
      this.btnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
      this.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel;
      this.btnClose.Location = new System.Drawing.Point(509, 10);
      this.btnClose.Name = "btnClose";
      this.btnClose.Size = new System.Drawing.Size(75, 23);
      this.btnClose.TabIndex = 0;
      this.btnClose.Text = "Zavřít";
      this.btnClose.UseVisualStyleBackColor = true;
      // 
      // LogFileForm
      // 
      this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
      this.ClientSize = new System.Drawing.Size(596, 430);
      this.Controls.Add(this.scLogFile);
      this.Name = "LogFileForm";
      this.Text = "Prohlížení logu";
      this.scLogFile.Panel1.ResumeLayout(false);
      this.scLogFile.Panel2.ResumeLayout(false);
      this.scLogFile.ResumeLayout(false);
      this.ResumeLayout(false);

    }

    #endregion
  }
}

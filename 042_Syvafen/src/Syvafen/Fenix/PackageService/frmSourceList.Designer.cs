namespace Syvafen.Fenix.PackageService
{
  partial class frmSourceList
  {
    /// <summary>
    /// Required designer variable.
    /// </summary>
    private System.ComponentModel.IContainer components = null;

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
      this.components = new System.ComponentModel.Container();
      System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle3 = new System.Windows.Forms.DataGridViewCellStyle();
      System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle4 = new System.Windows.Forms.DataGridViewCellStyle();
      System.Windows.Forms.DataGridViewCellStyle dataGridViewCellStyle5 = new System.Windows.Forms.DataGridViewCellStyle();
      this.dgvSourceList = new System.Windows.Forms.DataGridView();
      this.cmsChooseRecordsRange = new System.Windows.Forms.ContextMenuStrip(this.components);
      this.tsmiSwitchRecordsRange = new System.Windows.Forms.ToolStripMenuItem();
      this.btnInstall = new System.Windows.Forms.Button();
      this.btnClose = new System.Windows.Forms.Button();
      this.txtInfo = new System.Windows.Forms.TextBox();
      this.pgbDownload = new System.Windows.Forms.ProgressBar();
      this.lblInfo = new System.Windows.Forms.Label();
      ((System.ComponentModel.ISupportInitialize)(this.dgvSourceList)).BeginInit();
      this.cmsChooseRecordsRange.SuspendLayout();
      this.SuspendLayout();
      // 
      // dgvSourceList
      // 
      this.dgvSourceList.AllowUserToAddRows = false;
      this.dgvSourceList.AllowUserToDeleteRows = false;
      dataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.ButtonFace;
      this.dgvSourceList.AlternatingRowsDefaultCellStyle = dataGridViewCellStyle3;
      this.dgvSourceList.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
      this.dgvSourceList.BackgroundColor = System.Drawing.SystemColors.ButtonFace;
      dataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
      dataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.ButtonFace;
      dataGridViewCellStyle4.Font = new System.Drawing.Font("Verdana", 9F);
      dataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText;
      dataGridViewCellStyle4.Padding = new System.Windows.Forms.Padding(0, 2, 0, 2);
      dataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight;
      dataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
      dataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
      this.dgvSourceList.ColumnHeadersDefaultCellStyle = dataGridViewCellStyle4;
      this.dgvSourceList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
      this.dgvSourceList.ContextMenuStrip = this.cmsChooseRecordsRange;
      dataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft;
      dataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window;
      dataGridViewCellStyle5.Font = new System.Drawing.Font("Verdana", 9F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
      dataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText;
      dataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight;
      dataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText;
      dataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.False;
      this.dgvSourceList.DefaultCellStyle = dataGridViewCellStyle5;
      this.dgvSourceList.EditMode = System.Windows.Forms.DataGridViewEditMode.EditProgrammatically;
      this.dgvSourceList.EnableHeadersVisualStyles = false;
      this.dgvSourceList.Location = new System.Drawing.Point(12, 12);
      this.dgvSourceList.MultiSelect = false;
      this.dgvSourceList.Name = "dgvSourceList";
      this.dgvSourceList.ReadOnly = true;
      this.dgvSourceList.Size = new System.Drawing.Size(858, 343);
      this.dgvSourceList.TabIndex = 0;
      this.dgvSourceList.ColumnHeaderMouseClick += new System.Windows.Forms.DataGridViewCellMouseEventHandler(this.dgvSourceList_ColumnHeaderMouseClick);
      // 
      // cmsChooseRecordsRange
      // 
      this.cmsChooseRecordsRange.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.tsmiSwitchRecordsRange});
      this.cmsChooseRecordsRange.Name = "cmsChooseRecordsRange";
      this.cmsChooseRecordsRange.Size = new System.Drawing.Size(209, 26);
      // 
      // tsmiSwitchRecordsRange
      // 
      this.tsmiSwitchRecordsRange.Name = "tsmiSwitchRecordsRange";
      this.tsmiSwitchRecordsRange.Size = new System.Drawing.Size(208, 22);
      this.tsmiSwitchRecordsRange.Text = "Zobrazit starší aktualizace";
      this.tsmiSwitchRecordsRange.Click += new System.EventHandler(this.tsmiSwitchRecordsRange_Click);
      // 
      // btnInstall
      // 
      this.btnInstall.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
      this.btnInstall.Location = new System.Drawing.Point(581, 388);
      this.btnInstall.Name = "btnInstall";
      this.btnInstall.Size = new System.Drawing.Size(141, 36);
      this.btnInstall.TabIndex = 1;
      this.btnInstall.Text = "Nainstalovat";
      this.btnInstall.UseVisualStyleBackColor = true;
      this.btnInstall.Click += new System.EventHandler(this.btnInstall_Click);
      // 
      // btnClose
      // 
      this.btnClose.Anchor = ((System.Windows.Forms.AnchorStyles)((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Right)));
      this.btnClose.Location = new System.Drawing.Point(729, 388);
      this.btnClose.Name = "btnClose";
      this.btnClose.Size = new System.Drawing.Size(141, 36);
      this.btnClose.TabIndex = 2;
      this.btnClose.Text = "Zavřít";
      this.btnClose.UseVisualStyleBackColor = true;
      this.btnClose.Click += new System.EventHandler(this.btnClose_Click);
      // 
      // txtInfo
      // 
      this.txtInfo.Anchor = ((System.Windows.Forms.AnchorStyles)((((System.Windows.Forms.AnchorStyles.Top | System.Windows.Forms.AnchorStyles.Bottom) 
            | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
      this.txtInfo.BackColor = System.Drawing.SystemColors.ButtonFace;
      this.txtInfo.BorderStyle = System.Windows.Forms.BorderStyle.None;
      this.txtInfo.Enabled = false;
      this.txtInfo.Font = new System.Drawing.Font("Microsoft Sans Serif", 20F, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, ((byte)(238)));
      this.txtInfo.ForeColor = System.Drawing.Color.Silver;
      this.txtInfo.Location = new System.Drawing.Point(14, 14);
      this.txtInfo.Multiline = true;
      this.txtInfo.Name = "txtInfo";
      this.txtInfo.Size = new System.Drawing.Size(853, 355);
      this.txtInfo.TabIndex = 3;
      this.txtInfo.TextAlign = System.Windows.Forms.HorizontalAlignment.Center;
      this.txtInfo.Visible = false;
      // 
      // pgbDownload
      // 
      this.pgbDownload.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
      this.pgbDownload.Location = new System.Drawing.Point(12, 360);
      this.pgbDownload.Maximum = 500;
      this.pgbDownload.Name = "pgbDownload";
      this.pgbDownload.Size = new System.Drawing.Size(858, 17);
      this.pgbDownload.Step = 1;
      this.pgbDownload.TabIndex = 4;
      // 
      // lblInfo
      // 
      this.lblInfo.Anchor = ((System.Windows.Forms.AnchorStyles)(((System.Windows.Forms.AnchorStyles.Bottom | System.Windows.Forms.AnchorStyles.Left) 
            | System.Windows.Forms.AnchorStyles.Right)));
      this.lblInfo.Location = new System.Drawing.Point(15, 390);
      this.lblInfo.Name = "lblInfo";
      this.lblInfo.Size = new System.Drawing.Size(547, 30);
      this.lblInfo.TabIndex = 5;
      this.lblInfo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft;
      this.lblInfo.Click += new System.EventHandler(this.lblInfo_Click);
      // 
      // frmSourceList
      // 
      this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
      this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
      this.ClientSize = new System.Drawing.Size(881, 440);
      this.Controls.Add(this.lblInfo);
      this.Controls.Add(this.pgbDownload);
      this.Controls.Add(this.dgvSourceList);
      this.Controls.Add(this.btnClose);
      this.Controls.Add(this.btnInstall);
      this.Controls.Add(this.txtInfo);
      this.MaximizeBox = false;
      this.MinimizeBox = false;
      this.Name = "frmSourceList";
      this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
      this.Text = "Dostupné instalační balíčky";
      this.Activated += new System.EventHandler(this.frmSourceList_Activated);
      this.Load += new System.EventHandler(this.frmSourceList_Load);
      this.Paint += new System.Windows.Forms.PaintEventHandler(this.frmSourceList_Paint);
      ((System.ComponentModel.ISupportInitialize)(this.dgvSourceList)).EndInit();
      this.cmsChooseRecordsRange.ResumeLayout(false);
      this.ResumeLayout(false);
      this.PerformLayout();

    }

    #endregion

    private System.Windows.Forms.DataGridView dgvSourceList;
    private System.Windows.Forms.Button btnInstall;
    private System.Windows.Forms.Button btnClose;
    private System.Windows.Forms.TextBox txtInfo;
    private System.Windows.Forms.ContextMenuStrip cmsChooseRecordsRange;
    private System.Windows.Forms.ToolStripMenuItem tsmiSwitchRecordsRange;
    private System.Windows.Forms.ProgressBar pgbDownload;
    private System.Windows.Forms.Label lblInfo;
  }
}

/*
 * Shows the outcome of an install run in a window that closes itself after a countdown unless the
 * user clicks it. On load the form takes the log ID and folder from LoggingSupport, builds a
 * LogFileList from them, puts its main review text into the read-only text box and binds the list
 * to a grid of log files. A timer on a worker thread completes a shared TaskCompletionSource about
 * every 200 ms. An async loop on the UI thread awaits each one and steps a progress bar down from
 * 100. A click on the form or its controls, or on the open button, stops the countdown and leaves
 * the window open.
 */
namespace Syvafen.Fenix.UpdateService
{
    using System;
    using System.ComponentModel;
    using System.Diagnostics;
    using System.Drawing;
    using System.IO;
    using System.Threading;
    using System.Threading.Tasks;
    using System.Windows.Forms;

    public class frmResultLogView : Form
    {
        /// <summary>
        /// Static, so the timer and the completion source are shared by all instances of the form.
        /// </summary>
        private static System.Timers.Timer tmr;
        private const double period = 200.0;
        /// <summary>
        /// Created anew at the top of each countdown step; Tmr_Elapsed completes whichever instance
        /// is current.
        /// </summary>
        private static TaskCompletionSource<int> TCS;
        /// <summary>
        /// Amount subtracted per tick. It is 1 while counting; StopSubtractAsyncTime sets it to 0,
        /// which both ends the loop and keeps the form open.
        /// </summary>
        private int timeDecrement;

        public static string LogID;
        public static string LogFolder;
        private LogFileList logFileList;

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.TabControl tbcResultLogView;
        private System.Windows.Forms.TabPage tbpReview;
        private System.Windows.Forms.TabPage tbpFiles;
        private System.Windows.Forms.TextBox txtLogView;
        private System.Windows.Forms.DataGridView dgvResultLogView;
        private System.Windows.Forms.ProgressBar pgbTimer;
        private System.Windows.Forms.Button btnOpenFile;

        public frmResultLogView()
        {
            InitializeComponent();
        }

        private void frmResultLogView_Load(object sender, EventArgs e)
        {
            LogID = LoggingSupport.LogID;
            LogFolder = LoggingSupport.LogFolder;

            logFileList = new LogFileList(LogID, LogFolder, LogFileRecord.LogProcessType.Unknown);

            txtLogView.Text = logFileList.GetMainReviewText();
            // Not awaited: the method returns here at its first await, so the grid is set up while
            // the countdown runs.
            SubtractSlowlyAsyncTime();
            SetDesignToDgvResultLogView();
        }

        private void SetDesignToDgvResultLogView()
        {
            this.Cursor = Cursors.WaitCursor;
            // Turned off before binding so the grid shows only the three columns added below, not
            // one per record property.
            dgvResultLogView.AutoGenerateColumns = false;
            dgvResultLogView.DataSource = logFileList;
            dgvResultLogView.Columns.Clear();

            UiTools.AddDgvClmnTextBox(
                    ref dgvResultLogView,
                    "Modul",
                    "ProcessTypeInWords",
                    85,
                    DataGridViewContentAlignment.MiddleLeft,
                    true);
            UiTools.AddDgvClmnTextBox(
                    ref dgvResultLogView,
                    "Typ",
                    "MessageLevelInWords",
                    75,
                    DataGridViewContentAlignment.MiddleLeft,
                    true);
            UiTools.AddDgvClmnTextBox(
                    ref dgvResultLogView,
                    "Soubor",
                    "FilePath",
                    360,
                    DataGridViewContentAlignment.MiddleLeft,
                    true);
            dgvResultLogView.RowHeadersWidth = 30;

            var originalFont = dgvResultLogView.DefaultCellStyle.Font;
            // The header font copies the cell font's face and size, made bold.
            var columnHeaderFont = new Font(originalFont.Name, originalFont.Size, FontStyle.Bold);

            foreach (DataGridViewColumn c in dgvResultLogView.Columns)
            {
                c.HeaderCell.Style.Font = columnHeaderFont;
            }

            this.Cursor = Cursors.Default;
        }

        private void Tmr_Elapsed(object sender, System.Timers.ElapsedEventArgs e)
        {
            // Runs on a thread-pool thread. TrySetResult does nothing if the current source is
            // already completed, so ticks that arrive before the loop creates the next source are
            // dropped.
            TCS.TrySetResult(this.timeDecrement);
        }
        private async void SubtractSlowlyAsyncTime()
        {
            tmr = new System.Timers.Timer(period);
            tmr.AutoReset = true;
            tmr.Elapsed += new System.Timers.ElapsedEventHandler(Tmr_Elapsed);
            tmr.Start();

            timeDecrement = 1;
            int procentst = 100;
            // Worked example: starting at 100 and subtracting 1 per 200 ms tick, the bar reaches 0
            // after 100 ticks, which takes about 20 seconds or more. The await resumes on the UI
            // thread, so the progress bar can be set directly.
            do
            {
                TCS = new TaskCompletionSource<int>();
                await Task.WhenAny(TCS.Task);
                procentst = procentst - TCS.Task.Result;
                pgbTimer.Value = procentst;
                Application.DoEvents();

                // Blocks the UI thread for 100 ms between steps.
                Thread.Sleep(100);
            } while (procentst > 0 && this.timeDecrement > 0 && Visible);

            tmr.Stop();
            tmr.Elapsed -= new System.Timers.ElapsedEventHandler(Tmr_Elapsed);
            tmr.Dispose();

            // timeDecrement is 0 here only after a click, and then the form stays open. Otherwise
            // the loop ended because the count hit 0 or the form was hidden, and the form closes.
            if (this.timeDecrement > 0) Close();
        }
        private void StopSubtractAsyncTime()
        {
            // The guard makes repeated clicks harmless. The next tick then completes with 0, so
            // the bar does not change and the loop exits.
            if (this.timeDecrement != 0)
            {
                this.timeDecrement = 0;
                this.pgbTimer.Visible = false;
            }
        }
        private void frmResultLogView_Click(object sender, EventArgs e)
        { 
            StopSubtractAsyncTime();
        }
        private void pgbTimer_Click(object sender, EventArgs e)
        {
            StopSubtractAsyncTime();
        }
        private void tbcResultLogView_Click(object sender, EventArgs e)
        {
            StopSubtractAsyncTime();
        }
        private void tbpFiles_Click(object sender, EventArgs e)
        {
            StopSubtractAsyncTime();
        }
        private void tbpReview_Click(object sender, EventArgs e)
        {
            StopSubtractAsyncTime();
        }
        private void txtLogView_Click(object sender, EventArgs e)
        {
            StopSubtractAsyncTime();
        }
        private void dgvResultLogView_Click(object sender, EventArgs e)
        {
            StopSubtractAsyncTime();
        }

        private void frmResultLogView_Paint(object sender, PaintEventArgs e)
        {
            // Index 2 is the third column added in SetDesignToDgvResultLogView, the file path
            // column.
            UiTools.AutoSizeDgvTextColumn(ref dgvResultLogView, 2);
        }
        private void dgvResultLogView_ColumnHeaderMouseClick(object sender, DataGridViewCellMouseEventArgs e)
        {
            // Change glyph on header
            var originalGlyphSortOrder = SortOrder.None;
            // Remembers the clicked column's current glyph, then clears every glyph, so only the
            // sorted column shows an arrow.
            foreach (DataGridViewColumn c in dgvResultLogView.Columns)
            {
                if (c.Index == e.ColumnIndex)
                    originalGlyphSortOrder = c.HeaderCell.SortGlyphDirection;
                c.HeaderCell.SortGlyphDirection = SortOrder.None;
            }

            // The bound list must implement IBindingList, otherwise the cast throws.
            var bindingList = ((IBindingList)dgvResultLogView.DataSource);
            var propertyName = dgvResultLogView.Columns[e.ColumnIndex].DataPropertyName;

            // Looks up the column's bound property on LogFileRecord, ignoring case.
            PropertyDescriptor property = TypeDescriptor.GetProperties(new LogFileRecord()).Find(propertyName, true);

            ListSortDirection listSortDirection;
            SortOrder glyphSortOrder;
            // Toggle: an unsorted or descending column becomes ascending, and an ascending one
            // becomes descending.
            if (originalGlyphSortOrder == SortOrder.None || originalGlyphSortOrder == SortOrder.Descending)
            {
                listSortDirection = ListSortDirection.Ascending;
                glyphSortOrder = SortOrder.Ascending;
            }
            else
            {
                listSortDirection = ListSortDirection.Descending;
                glyphSortOrder = SortOrder.Descending;
            }

            bindingList.ApplySort(property, listSortDirection);
            dgvResultLogView.Columns[e.ColumnIndex].HeaderCell.SortGlyphDirection = glyphSortOrder;
        }

        private void btnOpenFile_Click(object sender, EventArgs e)
        {
            StopSubtractAsyncTime();
            // Both rows and CurrentRow are checked, because CurrentRow can be null even when rows
            // exist. The path is passed to Process.Start only if the file still exists.
            if (dgvResultLogView.Rows.Count > 0 && dgvResultLogView.CurrentRow != null)
            { 
                var selectedFilePath = ((LogFileRecord)dgvResultLogView.CurrentRow.DataBoundItem).FilePath;
                if (File.Exists(selectedFilePath)) Process.Start(selectedFilePath);
            }
        }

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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(frmResultLogView));
            this.tbcResultLogView = new System.Windows.Forms.TabControl();
            this.tbpReview = new System.Windows.Forms.TabPage();
            this.txtLogView = new System.Windows.Forms.TextBox();
            this.tbpFiles = new System.Windows.Forms.TabPage();
            this.btnOpenFile = new System.Windows.Forms.Button();
            this.dgvResultLogView = new System.Windows.Forms.DataGridView();
            this.pgbTimer = new System.Windows.Forms.ProgressBar();
            this.tbcResultLogView.SuspendLayout();
            this.tbpReview.SuspendLayout();
            this.tbpFiles.SuspendLayout();
            (( System.ComponentModel.ISupportInitialize )(this.dgvResultLogView)).BeginInit();
            this.SuspendLayout();
            // tbcResultLogView
            this.tbcResultLogView.Anchor = (( System.Windows.Forms.AnchorStyles )((((System.Windows.Forms.AnchorStyles.Top 
                        | System.Windows.Forms.AnchorStyles.Bottom) 
                        | System.Windows.Forms.AnchorStyles.Left) 
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.tbcResultLogView.Controls.Add(this.tbpReview);
            this.tbcResultLogView.Controls.Add(this.tbpFiles);
            this.tbcResultLogView.Location = new System.Drawing.Point(2, 5);
            this.tbcResultLogView.Name = "tbcResultLogView";
            this.tbcResultLogView.SelectedIndex = 0;
            this.tbcResultLogView.Size = new System.Drawing.Size(815, 470);
            this.tbcResultLogView.TabIndex = 1;
            this.tbcResultLogView.Click += new System.EventHandler(this.tbcResultLogView_Click);
            // tbpReview
            this.tbpReview.Controls.Add(this.txtLogView);
            this.tbpReview.Location = new System.Drawing.Point(4, 22);
            this.tbpReview.Name = "tbpReview";
            this.tbpReview.Padding = new System.Windows.Forms.Padding(3);
            this.tbpReview.Size = new System.Drawing.Size(807, 444);
            this.tbpReview.TabIndex = 0;
            this.tbpReview.Text = " Přehled ";
            this.tbpReview.UseVisualStyleBackColor = true;
            this.tbpReview.Click += new System.EventHandler(this.tbpReview_Click);
            // txtLogView
            this.txtLogView.Anchor = (( System.Windows.Forms.AnchorStyles )((((System.Windows.Forms.AnchorStyles.Top 
                        | System.Windows.Forms.AnchorStyles.Bottom) 
                        | System.Windows.Forms.AnchorStyles.Left) 
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.txtLogView.BackColor = System.Drawing.SystemColors.Window;
            this.txtLogView.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.txtLogView.Location = new System.Drawing.Point(2, 2);
            this.txtLogView.Multiline = true;
            this.txtLogView.Name = "txtLogView";
            this.txtLogView.ReadOnly = true;
            this.txtLogView.ScrollBars = System.Windows.Forms.ScrollBars.Both;
            this.txtLogView.Size = new System.Drawing.Size(803, 440);
            this.txtLogView.TabIndex = 3;
            this.txtLogView.Click += new System.EventHandler(this.txtLogView_Click);
            // tbpFiles
            this.tbpFiles.Controls.Add(this.btnOpenFile);
            this.tbpFiles.Controls.Add(this.dgvResultLogView);
            this.tbpFiles.Location = new System.Drawing.Point(4, 22);
            this.tbpFiles.Name = "tbpFiles";
            this.tbpFiles.Padding = new System.Windows.Forms.Padding(3);
            this.tbpFiles.Size = new System.Drawing.Size(807, 444);
            this.tbpFiles.TabIndex = 1;
            this.tbpFiles.Text = " Soubory ";
            this.tbpFiles.UseVisualStyleBackColor = true;
            this.tbpFiles.Click += new System.EventHandler(this.tbpFiles_Click);
            // btnOpenFile
            this.btnOpenFile.Anchor = (( System.Windows.Forms.AnchorStyles )((System.Windows.Forms.AnchorStyles.Bottom 
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.btnOpenFile.Location = new System.Drawing.Point(727, 420);
            this.btnOpenFile.Margin = new System.Windows.Forms.Padding(2);
            this.btnOpenFile.Name = "btnOpenFile";
            this.btnOpenFile.Size = new System.Drawing.Size(79, 21);
            this.btnOpenFile.TabIndex = 5;
            this.btnOpenFile.Text = "Otevřít ...";
            this.btnOpenFile.UseVisualStyleBackColor = true;
            this.btnOpenFile.Click += new System.EventHandler(this.btnOpenFile_Click);
            // dgvResultLogView
            this.dgvResultLogView.AllowUserToAddRows = false;
            this.dgvResultLogView.AllowUserToDeleteRows = false;
            this.dgvResultLogView.Anchor = (( System.Windows.Forms.AnchorStyles )((((System.Windows.Forms.AnchorStyles.Top 
                        | System.Windows.Forms.AnchorStyles.Bottom) 
                        | System.Windows.Forms.AnchorStyles.Left) 
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.dgvResultLogView.BackgroundColor = System.Drawing.SystemColors.Window;
            this.dgvResultLogView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.dgvResultLogView.Location = new System.Drawing.Point(2, 2);
            this.dgvResultLogView.Name = "dgvResultLogView";
            this.dgvResultLogView.ReadOnly = true;
            this.dgvResultLogView.Size = new System.Drawing.Size(803, 416);
            this.dgvResultLogView.TabIndex = 4;
            this.dgvResultLogView.ColumnHeaderMouseClick += new System.Windows.Forms.DataGridViewCellMouseEventHandler(this.dgvResultLogView_ColumnHeaderMouseClick);
            this.dgvResultLogView.Click += new System.EventHandler(this.dgvResultLogView_Click);
            // pgbTimer
            this.pgbTimer.Anchor = (( System.Windows.Forms.AnchorStyles )(((System.Windows.Forms.AnchorStyles.Bottom 
                        | System.Windows.Forms.AnchorStyles.Left) 
                        | System.Windows.Forms.AnchorStyles.Right)));
            this.pgbTimer.Location = new System.Drawing.Point(5, 478);
            this.pgbTimer.Name = "pgbTimer";
            this.pgbTimer.Size = new System.Drawing.Size(809, 11);
            this.pgbTimer.TabIndex = 5;
            this.pgbTimer.Value = 100;
            this.pgbTimer.Click += new System.EventHandler(this.pgbTimer_Click);
            // frmResultLogView
            this.AutoScaleDimensions = new System.Drawing.SizeF(6F, 13F);
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.BackColor = System.Drawing.SystemColors.Window;
            this.ClientSize = new System.Drawing.Size(819, 491);
            this.Controls.Add(this.pgbTimer);
            this.Controls.Add(this.tbcResultLogView);
            this.Icon = (( System.Drawing.Icon )(resources.GetObject("$this.Icon")));
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.Name = "frmResultLogView";
            this.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen;
            this.Text = "Výpis výsledků instalace ...";
            this.Load += new System.EventHandler(this.frmResultLogView_Load);
            this.Click += new System.EventHandler(this.frmResultLogView_Click);
            this.Paint += new System.Windows.Forms.PaintEventHandler(this.frmResultLogView_Paint);
            this.tbcResultLogView.ResumeLayout(false);
            this.tbpReview.ResumeLayout(false);
            this.tbpReview.PerformLayout();
            this.tbpFiles.ResumeLayout(false);
            (( System.ComponentModel.ISupportInitialize )(this.dgvResultLogView)).EndInit();
            this.ResumeLayout(false);
        }

        #endregion

    }
}

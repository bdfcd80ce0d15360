/*
 * Shows a fixed, centered download dialog with a message label and a progress bar that callers
 * either set directly through ProgressBarValue or let a timer advance. StartPseudoProgress resets
 * the bar to a 0–100 range and starts a repeating timer whose ticks add 5. StopPseudoProgress and
 * ClearPseudoProgress stop that timer and leave the bar full or empty.
 */
using System;
using System.Windows.Forms;

namespace Fenix.DotnetHelper
{
    public partial class frmDownloadPackage : Form
    {
        /// <summary>
        /// Stays null until StartPseudoProgress creates it, which is why both stop methods check it
        /// first.
        /// </summary>
        private System.Timers.Timer tmrPseudoProgress;

        public frmDownloadPackage()
        {
            this.InitializeComponent();
        }

        public int ProgressBarValue
        {
            set
            {
                this.pgbDownload.Value = value;
            }
            get
            {
                return this.pgbDownload.Value;
            }
        }

        private void frmDownloadPackage_Load(object sender, EventArgs e)
        {
        }

        public void SetLabelText(string LabelText)
        {
            this.lblDownloadMsg.Text = LabelText;
        }

        public void SetWaitCursor()
        {
            this.Cursor = Cursors.WaitCursor;
        }

        public void SetDefaultCursor()
        {
            this.Cursor = Cursors.Default;
        }

        public void RefreshProgresBar()
        {
            this.pgbDownload.Refresh();
        }

        public void PaintFullProgressBarState()
        {
            // One below the current Maximum plus one Step of 1 fills the bar, whether Maximum is
            // the designer value of 500 or the 100 set by StartPseudoProgress.
            this.pgbDownload.Value = this.pgbDownload.Maximum - 1;
            this.pgbDownload.PerformStep();
            this.pgbDownload.Refresh();
            // Blocks the calling thread for 350 ms, which keeps the filled bar on screen before
            // the caller moves on.
            System.Threading.Thread.Sleep(350);
        }

        private void frmDownloadPackage_Activated(object sender, EventArgs e)
        {
        }



        // Pseudo progress:
        // The ProgressBar will be animated, triggered by a timer.
        public void StartPseudoProgress(int tmrInterval)
        {
            this.pgbDownload.Maximum = 100;
            this.pgbDownload.Value = 0;
            this.tmrPseudoProgress = new System.Timers.Timer();
            this.tmrPseudoProgress.AutoReset = true;
            this.tmrPseudoProgress.Interval = tmrInterval;
            this.tmrPseudoProgress.Elapsed += this.Tmr_Elapsed;
            this.tmrPseudoProgress.Start();
        }

        public void StopPseudoProgress()
        {
            if (this.tmrPseudoProgress != null)
            {
                this.tmrPseudoProgress.Stop();
                this.tmrPseudoProgress.Elapsed -= this.Tmr_Elapsed;
            }
            // Maximum is 100 after StartPseudoProgress and 500 from the designer otherwise, so 100
            // is within range either way.
            this.pgbDownload.Value = 100;
        }

        public void ClearPseudoProgress()
        {
            if (this.tmrPseudoProgress != null)
            {
                this.tmrPseudoProgress.Stop();
                this.tmrPseudoProgress.Elapsed -= this.Tmr_Elapsed;
            }
            this.pgbDownload.Value = 0;
        }

        private void Tmr_Elapsed(object sender, System.Timers.ElapsedEventArgs e)
        {
            if (this.pgbDownload.Value < 100)
            {
                // Elapsed is raised on a thread-pool thread, so the increment is run on the
                // control's thread through Invoke. Starting from 0, the bar reaches 100 after 20
                // ticks, which takes 2 s with a 100 ms interval. A tick at 95 lands exactly on the
                // Maximum, and later ticks change nothing.
                this.pgbDownload.Invoke(new System.Action(() =>
                {
                    this.pgbDownload.Value += 5;
                }));
            }
        }

    }
}

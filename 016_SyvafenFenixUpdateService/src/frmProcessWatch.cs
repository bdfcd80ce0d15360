/*
 * A borderless, centred window that shows update progress. It has a checked list of step messages
 * inside a panel that grows as messages are added, a progress bar that can switch between
 * determinate and marquee styles, and a status label. Callers drive it entirely through its public
 * methods, and each method repaints the affected control immediately so changes appear even while
 * long work runs on the same thread. Stretch rescales the window and its controls by a factor and
 * swaps the background image for the 0.8 case.
 */
namespace Syvafen.Fenix.UpdateService
{
    using System;
    using System.Drawing;
    using System.Windows.Forms;

    /// <summary>
    /// Okno zobrazující průběh aktualizace
    /// </summary>
    public partial class frmProcessWatch : Form
    {
        /// <summary>
        /// Konstruktor
        /// </summary>
        public frmProcessWatch()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Přidá zprávu o průběhu aktualizace
        /// </summary>
        /// <param name="ProcessMessage">Zpráva aktualizace</param>
        public void AddProcessMessage(string ProcessMessage, bool IsChecked)
        {
            this.Refresh();

            // Selecting the newly added item scrolls the list so the latest message stays visible,
            // and the panel is then resized to show more rows.
            chkActions.Items.Add(ProcessMessage, IsChecked);
            chkActions.SelectedIndex = chkActions.Items.Count - 1;

            setActionsVisibleArea();
        }

        /// <summary>
        /// Odebere poslední zprávu o průběhu aktualizace
        /// </summary>
        public void RemoveLastProcessMessage()
        {
            this.Refresh();

            // The list must contain at least one item, otherwise RemoveAt(-1) throws. Removing the
            // only item sets SelectedIndex to -1, which clears the selection. The panel height is
            // not shrunk here.
            chkActions.Items.RemoveAt(chkActions.Items.Count - 1);
            chkActions.SelectedIndex = chkActions.Items.Count - 1;
        }

        /// <summary>
        /// Přizpůsobí výšku oblasti zpráv jejich počtu
        /// </summary>
        private void setActionsVisibleArea()
        {
            // The panel clips the taller list (285 px), so its height decides how many messages
            // are visible.
            int itemsCounter = chkActions.Items.Count;
            if (itemsCounter == 0)
            {
                return;
            }
            int itemHeight = chkActions.GetItemHeight(0);
            // Reserves half a row of margin. With 13 px items, three messages give 39 + 6 = 45.
            // Twenty-five messages give 331, which is capped at 290, while a single message is
            // raised to the 25 px minimum.
            int newHeight = (itemHeight * itemsCounter) + (itemHeight / 2);
            if (newHeight > 290)
            {
                newHeight = 290;
            }
            if (newHeight < 25)
            {
                newHeight = 25;
            }
            pnlActions.Height = newHeight;
            pnlActions.Refresh();
        }

        /// <summary>
        /// Vynuluje progress bar
        /// </summary>
        /// <param name="Maximum">Hodnota resetu</param>
        public void ResetProgresBar(int Maximum = 100)
        {
            // Only Value and Maximum are reset. Minimum stays at its default of 0, and the default
            // Maximum of 100 makes values read as percentages.
            pgbInstall.Value = 0;
            pgbInstall.Maximum = Maximum;
        }

        /// <summary>
        /// Nastaví hodnotu progress baru
        /// </summary>
        /// <param name="Value">Hodnota progress baru</param>
        public void SetProgresBarValue(int Value)
        {
            // Values above Maximum are clamped to it. Values below Minimum are passed through
            // unchanged, so callers must not pass negatives.
            if (Value <= pgbInstall.Maximum)
            {
                pgbInstall.Value = Value;
            }
            else if (Value > pgbInstall.Maximum)
            {
                pgbInstall.Value = pgbInstall.Maximum;
            }
            pgbInstall.Refresh();
        }

        /// <summary>
        /// Nastaví čekací kurzor
        /// </summary>
        public void SetWaitCursor()
        {
            // Cursor.Current changes the pointer at once, even during blocking work. The form's
            // Cursor property keeps it while the mouse is over the window.
            Cursor.Current = Cursors.WaitCursor;
            this.Cursor = Cursors.WaitCursor;
            this.Refresh();
        }

        /// <summary>
        /// Nastaví výchozí kurzor
        /// </summary>
        public void SetDefaultCursor()
        {
            Cursor.Current = Cursors.Default;
            this.Cursor = Cursors.Default;
            this.Refresh();
        }

        private void frmProcessWatch_Load(object sender, EventArgs e)
        {
            this.Refresh();
        }

        /// <summary>
        /// Změní velikost okna a jeho prvků v daném poměru
        /// </summary>
        /// <param name="rate">Rate</param>
        public void Stretch(double rate)
        {
            // Each call multiplies the current sizes, so calling it twice with 0.8 leaves the
            // window at 0.64 of its designer size. For example, 779x513 becomes 623x410 after one
            // call.
            Size newSize = new Size((int)(rate * this.Width), (int)(rate * this.Height));
            this.Size = newSize;

            Point newLocation = new Point((int)(rate * this.pnlActions.Location.X), (int)(rate * this.pnlActions.Location.Y));
            this.pnlActions.Location = newLocation;

            newSize = new Size((int)(rate * this.pnlActions.Width), (int)(rate * this.pnlActions.Height));
            this.pnlActions.Size = newSize;
            // The list gets the panel's scaled size rather than its own 285 px height.
            this.chkActions.Size = newSize;

            newLocation = new Point((int)(rate * this.pgbInstall.Location.X), (int)(rate * this.pgbInstall.Location.Y));
            this.pgbInstall.Location = newLocation;
            newSize = new Size((int)(rate * this.pgbInstall.Width), (int)(rate * this.pgbInstall.Height));
            this.pgbInstall.Size = newSize;

            newLocation = new Point((int)(rate * this.lblInfo.Location.X), (int)(rate * this.lblInfo.Location.Y));
            this.lblInfo.Location = newLocation;
            newSize = new Size((int)(rate * this.lblInfo.Width), (int)(rate * this.lblInfo.Height));
            this.lblInfo.Size = newSize;

            // The alternate background is used only when rate is exactly 0.8. Any other factor
            // keeps the original image, scaled by Zoom layout.
            if (rate == 0.8)
            {
                this.BackgroundImage = Properties.Resources.LogonScreenFenix80;
            }
        }

        /// <summary>
        /// Přepne styl progress baru
        /// </summary>
        /// <param name="MarqueeProgress">Marauee progress Style</param>
        /// <param name="MarqueeAnimationSpeed">Maruee progress animation Speed</param>
        public void SetMarqueeProgress(bool MarqueeProgress, int MarqueeAnimationSpeed = 100)
        {
            if (MarqueeProgress)
            {
                // The animation speed applies only in marquee style. Turning marquee off switches
                // to Blocks, not the Continuous style set in the designer.
                this.pgbInstall.Style = ProgressBarStyle.Marquee;
                pgbInstall.MarqueeAnimationSpeed = MarqueeAnimationSpeed;
            }
            else
            {
                this.pgbInstall.Style = ProgressBarStyle.Blocks;
            }
            this.pgbInstall.Refresh();
        }

        /// <summary>
        /// Nastaví popis průběhu
        /// </summary>
        /// <param name="Value">Hodnota popisu progress baru</param>
        public void SetInfoDescription(string Value)
        {
            this.lblInfo.Text = Value;
            this.lblInfo.Refresh();
        }
        /// <summary>
        /// Vymaže popis průběhu
        /// </summary>
        public void ResetInfoDescription()
        {
            this.lblInfo.Text = string.Empty;
            this.lblInfo.Refresh();
        }
    }
}

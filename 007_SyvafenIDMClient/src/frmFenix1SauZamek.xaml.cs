/*
 * Shows and edits a single lock record (table sau_zamek) in one of three modes: open, locked from
 * a start time, or locked between a start and an end time. The constructor loads the record with
 * Select, then Fill puts it into the form and SetOption checks the radio button that matches its
 * dates. Checking a radio button shows or hides the date and time pickers. Save replaces every
 * stored lock row with what the form now holds.
 */
using Syvafen.IDM.Data;
using System;
using System.Windows;

namespace Syvafen.IDM.Client
{
    public partial class frmFenix1SauZamek : WindowBase
    {
        private WindowToolBar _windowToolBar;
        private Fenix1SauZamek _fSauZamek;

        public frmFenix1SauZamek()
        {
            InitializeComponent();

            _windowToolBar = new WindowToolBar(this, menuGrid, Visibility.Hidden);
            _fSauZamek = new Fenix1SauZamek();
            // Select runs before Fill, so the form and SetOption see the stored dates.
            _fSauZamek.Select();
            Fill();
            InitDateTime();
        }

        public override void Save()
        {
            // Save stops silently if a locked mode has no start date, or if the bounded mode has
            // no end date.
            if (((radZamknutoDo.IsChecked.Value || radZamknuto.IsChecked.Value) && dtpZamekOd.SelectedDate == null)
                || (radZamknutoDo.IsChecked.Value && dtpZamekDo.SelectedDate == null))
                return;

            // Every row is deleted first, so the table ends up with at most the one row the form
            // saves.
            _fSauZamek.Delete("DELETE FROM sau_zamek");
            _fSauZamek.PkSet = false;

            if (radZamknutoDo.IsChecked.Value || radZamknuto.IsChecked.Value)
            {
                TimeSpan t = new TimeSpan(timePickerOd.SelectedHour, timePickerOd.SelectedMinute, timePickerOd.SelectedSecond);
                // The picker yields a date at midnight and the time picker adds the clock time,
                // for example a chosen day plus 14:30:00 gives that day at 14:30:00.
                dtpZamekOd.SelectedDate = dtpZamekOd.SelectedDate.Value.Add(t);
            }
            else
                dtpZamekOd.SelectedDate = null;

            if (radZamknutoDo.IsChecked.Value)
            {
                TimeSpan t = new TimeSpan(timePickerDo.SelectedHour, timePickerDo.SelectedMinute, timePickerDo.SelectedSecond);
                dtpZamekDo.SelectedDate = dtpZamekDo.SelectedDate.Value.Add(t);
            }
            else
                dtpZamekDo.SelectedDate = null;

            // The pickers of unused modes were cleared above, so only the dates that belong to the
            // chosen mode are written back.
            SaveForm(grid, _fSauZamek);
        }

        public override void Fill()
        {
            FillForm(grid, _fSauZamek);

            SetOption();
        }

        public override void Refresh()
        {
            RefreshForm(grid, _fSauZamek);

            SetOption();
        }

        public override void NewRecord()
        {
        }

        private void SetOption()
        {
            // DateTime.MinValue marks an unset date: both dates set gives the bounded mode, only
            // Od set gives locked from Od, and neither set gives open.
            if (_fSauZamek.Od != DateTime.MinValue && _fSauZamek.Do != DateTime.MinValue)
                radZamknutoDo.IsChecked = true;
            else if (_fSauZamek.Od != DateTime.MinValue)
                radZamknuto.IsChecked = true;
            else
                radPovolen.IsChecked = true;
        }

        private void radZamknuto_Checked(object sender, RoutedEventArgs e)
        {
            InitDateTime();
            DisplayDateFrom(Visibility.Visible);
            DisplayDateTo(Visibility.Hidden);
        }

        private void radZamknutoDo_Checked(object sender, RoutedEventArgs e)
        {
            InitDateTime();
            DisplayDateFrom(Visibility.Visible);
            DisplayDateTo(Visibility.Visible);
        }

        private void radPovolen_Checked(object sender, RoutedEventArgs e)
        {
            DisplayDateFrom(Visibility.Hidden);
            DisplayDateTo(Visibility.Hidden);
        }

        private void DisplayDateFrom(Visibility visible)
        {
            lblZamekOd.Visibility = visible;
            dtpZamekOd.Visibility = visible;
            timePickerOd.Visibility = visible;
        }

        private void DisplayDateTo(Visibility visible)
        {
            lblZamekDo.Visibility = visible;
            dtpZamekDo.Visibility = visible;
            timePickerDo.Visibility = visible;
        }

        private void InitDateTime()
        {
            // Only unset dates are defaulted to the current date and time, so a stored lock keeps
            // its values when a radio handler calls this again.
            if (_fSauZamek.Od == DateTime.MinValue)
            {
                dtpZamekOd.SelectedDate = DateTime.Now.Date;
                timePickerOd.SelectedHour = DateTime.Now.Hour;
                timePickerOd.SelectedMinute = DateTime.Now.Minute;
                timePickerOd.SelectedSecond = DateTime.Now.Second;
            }
            if (_fSauZamek.Do == DateTime.MinValue)
            {
                dtpZamekDo.SelectedDate = DateTime.Now.Date;
                timePickerDo.SelectedHour = DateTime.Now.Hour;
                timePickerDo.SelectedMinute = DateTime.Now.Minute;
                timePickerDo.SelectedSecond = DateTime.Now.Second;
            }
        }
    }
}

using System;
using System.Windows;
using System.Windows.Controls;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Time entry: hour, minute and second boxes; each value is kept in range by MathUtil.
    /// </summary>
    public class TimePicker : UserControl
    {
        public static readonly RoutedEvent TimeSelectedChangedEvent = EventManager.RegisterRoutedEvent(
            "TimeSelectedChanged", RoutingStrategy.Bubble, typeof(TimeSelectedChangedEventHandler), typeof(TimePicker));

        private readonly TextBox _hour = new TextBox { Width = 28 }, _minute = new TextBox { Width = 28 }, _second = new TextBox { Width = 28 };

        public TimePicker()
        {
            StackPanel panel = new StackPanel { Orientation = Orientation.Horizontal };
            panel.Children.Add(_hour);
            panel.Children.Add(new TextBlock { Text = ":" });
            panel.Children.Add(_minute);
            panel.Children.Add(new TextBlock { Text = ":" });
            panel.Children.Add(_second);
            Content = panel;
            SelectedHour = SelectedMinute = SelectedSecond = 0;
            _hour.LostFocus += (s, e) => SelectedHour = MathUtil.ValidateNumber(_hour.Text, 0, 23);
            _minute.LostFocus += (s, e) => SelectedMinute = MathUtil.ValidateNumber(_minute.Text, 0, 59);
            _second.LostFocus += (s, e) => SelectedSecond = MathUtil.ValidateNumber(_second.Text, 0, 59);
        }

        public event TimeSelectedChangedEventHandler TimeSelectedChanged
        {
            add { AddHandler(TimeSelectedChangedEvent, value); }
            remove { RemoveHandler(TimeSelectedChangedEvent, value); }
        }

        public int SelectedHour { get { return Get(_hour, 23); } set { Set(_hour, value, 23); } }
        public int SelectedMinute { get { return Get(_minute, 59); } set { Set(_minute, value, 59); } }
        public int SelectedSecond { get { return Get(_second, 59); } set { Set(_second, value, 59); } }

        public TimeSpan SelectedTime
        {
            get { return new TimeSpan(SelectedHour, SelectedMinute, SelectedSecond); }
        }

        private static int Get(TextBox box, int max)
        {
            return MathUtil.ValidateNumber(box.Text, 0, max);
        }

        private void Set(TextBox box, int value, int max)
        {
            TimeSpan oldTime = SelectedTime;
            box.Text = MathUtil.ValidateNumber(value, 0, max).ToString("00");
            if (oldTime != SelectedTime)
                RaiseEvent(new TimeSelectedChangedRoutedEventArgs(TimeSelectedChangedEvent, oldTime, SelectedTime));
        }
    }

    /// <summary>
    /// Data of the TimeSelectedChanged event: the time before and after the change.
    /// </summary>
    public class TimeSelectedChangedRoutedEventArgs : RoutedEventArgs
    {
        public TimeSelectedChangedRoutedEventArgs(RoutedEvent routedEvent, TimeSpan oldTime, TimeSpan newTime)
            : base(routedEvent)
        {
            OldTime = oldTime;
            NewTime = newTime;
        }

        public TimeSpan OldTime { get; }
        public TimeSpan NewTime { get; }
    }
}

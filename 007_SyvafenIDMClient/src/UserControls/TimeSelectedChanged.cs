using System.Windows;

namespace Syvafen.IDM.Client.UserControls
{
    /// <summary>
    /// Handles events that occur when the time selected changes
    /// </summary>
    /// <param name="sender">The object from which the event originated.</param>
    /// <param name="e">Event data.</param>
    public delegate void TimeSelectedChangedEventHandler(object sender,TimeSelectedChangedRoutedEventArgs e);
}

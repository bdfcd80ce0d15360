using System;

namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// Carries the list's new current item.
    /// </summary>
    public class CurrentItemChangedEventArgs<T> : EventArgs
    {
        private T currentItem;

        public T CurrentItem { get { return currentItem; } }

        public CurrentItemChangedEventArgs(T currentItem)
        {
            this.currentItem = currentItem;
        }
    }
}

/*
 * Shows the wait cursor between Started and Finished, restoring the cursor that was current when
 * Started ran. Disposing calls Finished, so a using block that calls Started inside it restores
 * the cursor even when an exception leaves the block.
 */
using System;
using System.Windows.Forms;

namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// The "using" pattern is inspired by https://stackoverflow.com/a/32095968
    /// </summary>
    public class MouseWaitNotifier: IDisposable
    {
        private Cursor _previousCursor;
        private bool disposedValue;

        public void Started()
        {
            _previousCursor = Cursor.Current;
            Cursor.Current = Cursors.WaitCursor;
        }
        
        public void Finished()
        {
            // Without an earlier Started there is no saved cursor, so nothing is changed.
            if (_previousCursor != null)
            {
                Cursor.Current = _previousCursor;
            }
        }

        /// <summary>
        /// Finished runs only on the first explicit Dispose; the flag makes later calls do nothing.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (!disposedValue)
            {
                if (disposing)
                {
                    Finished();
                }
            }
            disposedValue = true;
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }
    }
}

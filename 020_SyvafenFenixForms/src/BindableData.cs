using System.Collections.Generic;

namespace Syvafen.Fenix.Forms
{
    /// <summary>
    /// The record list of a grid controller in the form a BindingSource binds to.
    /// </summary>
    public class BindableData<T>
    {
        private IList<T> data;

        public IList<T> Data { get { return data; } }

        public BindableData(IList<T> data)
        {
            this.data = data;
        }
    }
}

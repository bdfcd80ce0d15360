/*
 * Wraps a single enTypUdalosti value in a mutable class whose Typ property reads and replaces the
 * value given to the constructor.
 */
using Syvafen.Core.Data;
using Syvafen.Core.Logger;
using System.Data.OleDb;
using Syvafen.Core.Diagnostics;
using Syvafen.Core.Exceptions;

namespace Syvafen.IDM.Business
{
    public class TypUdalosti
    {
        private enTypUdalosti _typ;

        public enTypUdalosti Typ
        {
            get { return _typ; }
            set { _typ = value; }
        }

        public TypUdalosti(enTypUdalosti typ)
        {
            _typ = typ;
        }
    }


}

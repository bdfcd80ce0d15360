/*
 * Wraps one enISZROdpovedStatus value: the constructor sets it, and StatusOdpoved reads or
 * replaces the same backing field.
 */
using Syvafen.Core.Data;
using static Syvafen.Core.Data.SQLConfig;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Data;
using System.Data.OleDb;
using System.Xml.Serialization;

namespace Syvafen.IDM.Business
{
    public  class OdpovedStatus
    {
        private enISZROdpovedStatus _odpovedStatus;

        public enISZROdpovedStatus StatusOdpoved
        {
            get { return _odpovedStatus;}
            set { _odpovedStatus = value; }
        }

        public OdpovedStatus(enISZROdpovedStatus OdpovedStatus)
        {
            _odpovedStatus = OdpovedStatus;
        }
    }
}

/*
 * Wraps one DateTime, Datum, with a Status that is created on first read, with Stav set to
 * enStav.OK, when none is stored. Datum is non-nullable and reads as default(DateTime) until set.
 */
using System;
using System.Runtime.Serialization;
using System.ServiceModel;
using Syvafen.IDM.Business;

namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// Mapovaci trida NetIszrDatum IszrOsobaNekontrolovane
    /// </summary>
    public class RuianDatum
    {
        private Status _status;
        [DataMember]
        public DateTime Datum { get; set; }

        [DataMember]
        public Status Status
        {
            get
            {
                if (_status == null)
                {
                    _status = new Status();
                    _status.Stav = enStav.OK;
                }
                return _status;
            }

            set { _status = value; }
        }
    }
}

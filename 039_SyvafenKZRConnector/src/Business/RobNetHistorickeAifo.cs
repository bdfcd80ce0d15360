/*
 * Defines two data contracts. RobNetHistorickeAifo is a record that ties IdHistorickeAifo and
 * IdRobOsoba to two Guids, NeplatneAifo and Aifo, together with Ais, KodAgenda and DatumZmeny.
 * RobHistorickeAifoSeznam is an answer that holds a Status and a list of those records. Both types
 * create their Status lazily with Stav set to enStav.OK, so a caller only has to replace or change
 * it on failure. Records are added to the list returned by Seznam.
 */
using System;
using System.Collections.Generic;
using System.Runtime.Serialization;
using System.ServiceModel;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;

namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// Mapovaci trida NetIszrRobHistorickeAifo IszrOsobaNekontrolovane
    /// </summary>
    [DataContract]
    public class RobNetHistorickeAifo
    {

        [DataMember]
        public int IdHistorickeAifo { get; set; }            

        [DataMember]
        public int IdRobOsoba { get; set; }           

        [DataMember]
        public Guid NeplatneAifo { get; set; }            

        [DataMember]
        public int Ais { get; set; }            

        [DataMember]
        public string KodAgenda { get; set; }

        [DataMember]
        public Guid Aifo { get; set; }

        [DataMember]
        public DateTime DatumZmeny { get; set; }

        private Status _status;
        [DataMember]
        public Status Status
        {
            // Setting Status to null does not stick, because the next read builds a fresh Status
            // with Stav = enStav.OK. The created instance is kept, so changing its Stav through
            // this getter changes the one that gets serialized.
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

    [DataContract]
    public class RobHistorickeAifoSeznam
    {
        private Status _status;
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


        private List<Syvafen.KZR.Connector.Business.RobNetHistorickeAifo> _seznam;

        /// <summary>
        /// The property has no setter, so the list created in the constructor (or, when a client reads
        /// an answer, on first use) is the one that is filled and serialized.
        /// </summary>
        [DataMember]
        public List<Syvafen.KZR.Connector.Business.RobNetHistorickeAifo> Seznam
        {
            get { return _seznam ?? (_seznam = new List<RobNetHistorickeAifo>());}
        }

        /// <summary>
        /// The constructor and the ?? in the getter both yield an empty list, so Seznam reads as
        /// empty, never null, however the object was made.
        /// </summary>
        public RobHistorickeAifoSeznam()
        {
            _seznam = new List<RobNetHistorickeAifo>();
        }
    }
}

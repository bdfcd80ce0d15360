/*
 * Defines RuianNetOkres, one item with a Kod and a Nazev, and RuianNetOkresSeznam, an answer made
 * of a Status and a list of such items. Each Status reads as enStav.OK until something else is
 * assigned.
 */
using System.Collections.Generic;
using System.Runtime.Serialization;
using System.ServiceModel;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;

namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// Mapovaci trida NetIszrOkres RuianNeaktualizovano
    /// </summary>
    public class RuianNetOkres
    {
        private Status _status;
        /// <summary>
        /// Unlike Kod in the other item types, this Kod is an int?, so an unset code reads null
        /// rather than 0.
        /// </summary>
        [DataMember]
        public int? Kod { get; set; }

        [DataMember]
        public string Nazev { get; set; }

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

    [DataContract]
    public class RuianNetOkresSeznam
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

        private List<RuianNetOkres> _seznam;

        [DataMember]
        public List<RuianNetOkres> Seznam
        {
            // Creates and stores an empty list when the field is null, so readers never see null.
            get { return _seznam ?? (_seznam = new List<RuianNetOkres>()); }
        }

        public RuianNetOkresSeznam()
        {
            _seznam = new List<RuianNetOkres>();
        }
    }
}

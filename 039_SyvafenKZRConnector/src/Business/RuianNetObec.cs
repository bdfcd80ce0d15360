/*
 * Defines RuianNetObec and RuianNetObecSeznam. RuianNetObec is one item with an int Kod, a Nazev,
 * and an optional OkresKod with its NazevOkresu. RuianNetObecSeznam is an answer made of a Status
 * and a list of such items. Both Status getters create and keep a Status with Stav = enStav.OK
 * when none is stored.
 */
using System.Collections.Generic;
using System.Runtime.Serialization;
using System.ServiceModel;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;

namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// Mapovaci trida NetIszrObec RuianNeaktualizovano
    /// </summary>
    public class RuianNetObec
    {
        private Status _status;
        /// <summary>
        /// Kod reads 0 when unset, while OkresKod is nullable and reads null.
        /// </summary>
        [DataMember]
        public int Kod { get; set; }

        [DataMember]
        public string Nazev { get; set; }

        [DataMember]
        public int? OkresKod { get; set; }

        [DataMember]
        public string NazevOkresu { get; set; }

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
    public class RuianNetObecSeznam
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

        private List<RuianNetObec> _seznam;

        [DataMember]
        public List<RuianNetObec> Seznam
        {
            // Falls back to creating and storing an empty list when the field is null, so the
            // constructor and this getter both ensure a list is there.
            get { return _seznam ?? (_seznam = new List<RuianNetObec>()); }
        }

        public RuianNetObecSeznam()
        {
            _seznam = new List<RuianNetObec>();
        }
    }
}

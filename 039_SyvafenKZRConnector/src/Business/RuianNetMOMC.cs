/*
 * Defines RuianNetMOMC and RuianNetMOMCSeznam. RuianNetMOMC is one item with an int Kod, a Nazev,
 * and optional ObecKod and OkresKod with their names. RuianNetMOMCSeznam is an answer holding a
 * Status and a list of these items. Each Status property builds a Status with Stav = enStav.OK on
 * the first read that finds none.
 */
using System.Collections.Generic;
using System.Runtime.Serialization;
using System.ServiceModel;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;

namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// Mapovaci trida NetIszrMOMC RuianNeaktualizovano
    /// </summary>
    public class RuianNetMOMC
    {
        private Status _status;
        /// <summary>
        /// Kod is non-nullable and reads 0 when unset, while ObecKod and OkresKod read null.
        /// </summary>
        [DataMember]
        public int Kod { get; set; }

        [DataMember]
        public string Nazev { get; set; }

        [DataMember]
        public int? ObecKod { get; set; }

        [DataMember]
        public string NazevObce { get; set; }

        [DataMember]
        public int? OkresKod { get; set; }

        [DataMember]
        public string NazevOkresu { get; set; }

        [DataMember]
        public Status Status
        {
            // Setting Status to null is undone on the next read, which stores a new OK Status.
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
    public class RuianNetMOMCSeznam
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

        private List<RuianNetMOMC> _seznam;

        [DataMember]
        public List<RuianNetMOMC> Seznam
        {
            // Never null: an unset field is replaced by a stored empty list on first read.
            get { return _seznam ?? (_seznam = new List<RuianNetMOMC>()); }
        }

        public RuianNetMOMCSeznam()
        {
            _seznam = new List<RuianNetMOMC>();
        }
    }
}

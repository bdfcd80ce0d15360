using System;
using System.Collections.Generic;
using System.Runtime.Serialization;
using System.Xml.Serialization;

using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;

namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// Data object for one street as the service returns it. The municipality and district codes
    /// are nullable, so a street can be returned without a parent municipality or district.
    /// </summary>
    [DataContract]
    public class RuianNetUlice
    {

        /// <summary>
        /// Stays null until Status is first read. The getter then fills it, so callers never get a
        /// null Status.
        /// </summary>
        private Status _status = null;

        /// <summary>
        /// Vlastní kód ulice
        /// </summary>
        [DataMember]
        public int Kod { get; set; }

        /// <summary>
        /// Název ulice
        /// </summary>
        [DataMember]
        public string Nazev { get; set; }

        /// <summary>
        /// Kód obce části obce, který je vůči obsluze nadřazen.
        /// </summary>
        [DataMember]
        public Int32? ObecKod { get; set; }

        /// <summary>
        /// Název obce
        /// </summary>
        [DataMember]
        public string NazevObce { get; set; }

        /// <summary>
        /// Kód okresu obce, který je vůči obsluze nadřazen.
        /// </summary>
        [DataMember]
        public Int32? OkresKod { get; set; }

        /// <summary>
        /// Název okresu obce
        /// </summary>
        [DataMember]
        public string NazevOkresu { get; set; }

        /// <summary>
        /// Informace o průběhu poskytnutí informace v rámci volání metody.
        /// </summary>
        [DataMember]
        public Status Status
        {
            get
            {
                // Creates the status on first read, so a street that nobody marked as failed
                // reports OK.
                if (_status == null)
                {
                    _status = new Status();
                    // OK is the default state. Any failure is set on this instance or through
                    // the setter.
                    _status.Stav = enStav.OK;
                }
                return _status;
            }
            set 
            { 
                _status = value;
            }
        }
    }
}
namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// List result for a street search. Status describes the call as a whole, not any single
    /// street.
    /// </summary>
    [DataContract]
    public class RuianNetUliceSeznam
    {
        private Status _status = null;
        /// <summary>
        /// Created in the constructor and exposed only through a getter, so callers fill this same
        /// list instance rather than replacing it.
        /// </summary>
        private List<RuianNetUlice> _seznam;

        /// <summary>
        /// Informace o průběhu poskytnutí informace v rámci volání metody.
        /// </summary>
        [DataMember]
        public Status Status
        {
            get
            {
                // Created on first read, so an empty list with no recorded error reports OK.
                if (_status == null)
                {
                    _status = new Status();
                    _status.Stav = enStav.OK;
                }
                return _status;
            }
            set 
            { 
                _status = value;
            }
        }

        /// <summary>
        /// Seznam ulic z registru RÚIAN Netisk.
        /// </summary>
        [DataMember]
        public List<RuianNetUlice> Seznam
        {
            get 
            { 
                return _seznam ?? (_seznam = new List<RuianNetUlice>()); 
            }
        }

        /// <summary>
        /// Starts with an empty list, so a search that finds nothing returns zero items rather than
        /// a null list.
        /// </summary>
        public RuianNetUliceSeznam()
        {
            _seznam = new List<RuianNetUlice>();
        }
    }
}
namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// Declares no members of its own. Every filter field comes from RnUliceFiltr, and the type
    /// gives the street filter a separate name in this contract.
    /// </summary>
    [DataContract]
    public class RuianNetUliceFiltr : RnUliceFiltr
    {
    }
}

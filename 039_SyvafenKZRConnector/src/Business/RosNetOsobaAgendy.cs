/*
 * Holds ObchodniNazev, an address both as text and as a RuianNetAdresa, two nullable dates and
 * four string members ending in Stav. The class adds no logic and checks no relation between the
 * dates, or between a value and its Stav string.
 */
using System;
using System.Runtime.Serialization;
using Syvafen.IDM.Business;

namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// Mapovaci trida NetIszrRosOsobaAgendy IszrOsobaNekontrolovane
    /// </summary>
    [DataContract]
    public class RosNetOsobaAgendy
    {
        [DataMember]
        public string ObchodniNazev { get; set; }

        [DataMember]
        public string AdresaSidlaText { get; set; }

        [DataMember]
        public DateTime? DatumVznikuOpravneni { get; set; }

        [DataMember]
        public DateTime? DatumZanikuOpravneni { get; set; }

        [DataMember]
        public RuianNetAdresa AdresaSidlaObj { get; set; }

        [DataMember]
        public string ObchodniNazevStav { get; set; }
        [DataMember]
        public string AdresaSidlaStav { get; set; }
        [DataMember]
        public string DatumVznikuOpravneniStav { get; set; }
        [DataMember]
        public string DatumZanikuOpravneniStav { get; set; }
    }
}

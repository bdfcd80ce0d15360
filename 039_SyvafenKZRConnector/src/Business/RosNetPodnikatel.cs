/*
 * Carries JmenoText, AdresaText, an optional RuianNetAdresa AdresaObj and a nullable JmenoAifo.
 * Because JmenoAifo is a Guid?, null stands for no value rather than Guid.Empty.
 */
using System;
using System.Runtime.Serialization;
using System.ServiceModel;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;

namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// Mapovaci trida NetIszrRosPodnikatel IszrOsobaNekontrolovane
    /// </summary>
    [DataContract]
    public class RosNetPodnikatel
    {
        [DataMember]
        public string JmenoText { get; set; }

        [DataMember]
        public string AdresaText { get; set; }

        [DataMember]
        public RuianNetAdresa AdresaObj { get; set; }

        [DataMember]
        public Guid? JmenoAifo { get; set; }
    }
}

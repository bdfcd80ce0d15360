/*
 * Holds one entry with a nullable decimal Icp, an address both as text and as an optional
 * RuianNetAdresa, and two nullable dates that stay null when unset.
 */
using            System;
using Syvafen.IDM.Business;
using System.Runtime.Serialization;

namespace Syvafen.KZR.Connector.Business
{

    [DataContract]
    public class RosNetProvozovna
    {
        [DataMember]
        public decimal? Icp { get; set; }

        [DataMember]
        public string AdresaText { get; set; }

        [DataMember]
        public DateTime? DatumZahajeniCinnosti { get; set; }

        [DataMember]
        public DateTime? DatumUkonceniCinnosti { get; set; }

        [DataMember]
        public RuianNetAdresa AdresaObj { get; set; }
    }
}

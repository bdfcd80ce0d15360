/*
 * Carries NazevText, AdresaText, an optional AdresaObj and two nullable identifiers:
 * StatutarniOrganAifo as a Guid? and StatutarniOrganIco as an int?. The class lets both, one or
 * neither be set, so a reader has to test each for null.
 */
using System;
using System.Runtime.Serialization;
using System.ServiceModel;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;

namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// Mapovaci trida NetIszrRosStatutarniOrgan IszrOsobaNekontrolovane
    /// </summary>
    [DataContract]
    public class RosNetStatutarniOrgan
    {
        [DataMember]
        public string NazevText { get; set; }

        [DataMember]
        public string AdresaText { get; set; }

        [DataMember]
        public Guid? StatutarniOrganAifo { get; set; }

        [DataMember]
        public int? StatutarniOrganIco { get; set; }

        [DataMember]
        public RuianNetAdresa AdresaObj { get; set; }
    }
}

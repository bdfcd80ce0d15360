/*
 * Carries DruhDokladu, CisloDokladu and PlatnostDo as data members; PlatnostDo is a nullable
 * DateTime, so a missing date stays null instead of DateTime.MinValue.
 */
using System;
using System.Runtime.Serialization;
using Syvafen.IDM.Business;

namespace Syvafen.KZR.Connector.Business
{
    [DataContract]
    public class RobNetDoklad
    {
        [DataMember]
        public string DruhDokladu { get; set; }

        [DataMember]
        public string CisloDokladu { get; set; }

        [DataMember]
        public DateTime? PlatnostDo { get; set; }
    }
}

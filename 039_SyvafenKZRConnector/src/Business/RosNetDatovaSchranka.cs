/*
 * Holds the pair Idds and TypNazevDs as data members; RosNetOsoba carries a list of these in
 * DatovaSchrankaColObj.
 */
using System.Runtime.Serialization;
using System.ServiceModel;
using Syvafen.IDM.Business;


namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// Mapovaci trida NetIszrRobDatovaSchranka IszrOsobaNekontrolovane
    /// </summary>
    [DataContract]
    public class RosNetDatovaSchranka
    {
        [DataMember]
        public string Idds {get; set; }

        [DataMember]
        public string TypNazevDs { get; set; }
    }
}

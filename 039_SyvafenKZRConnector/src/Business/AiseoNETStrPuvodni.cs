/*
 * One entry of the JmenoPuvodni, PrijmeniPuvodni and RodnePrijmeniPuvodni lists of AiseoNetOsoba,
 * kept as three strings.
 */
namespace Syvafen.KZR.Connector.Business
{
   using System.Runtime.Serialization;

   [DataContract]
   public class AiseoNETStrPuvodni
   {
      [DataMember]
      public string StrPuvodni { get; set; }

      [DataMember]
      public string StrPuvodniDo { get; set; }

      [DataMember]
      public string StrPuvodniStatut { get; set; }
   }
}

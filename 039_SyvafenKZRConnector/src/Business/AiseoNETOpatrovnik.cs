/*
 * Holds the Opatrovnik of AiseoNetOsoba as five strings. Its address parts are single text values,
 * unlike the Kod/Txt pairs of AiseoNETAdresa.
 */
namespace Syvafen.KZR.Connector.Business
{
   using System.Runtime.Serialization;

   using Syvafen.Core;

   [DataContract]
   public class AiseoNETOpatrovnik
   {
      [DataMember]
      public string Nazev { get; set; }

      [DataMember]
      public string RCICO { get; set; }

      [DataMember]
      public string Ulice { get; set; }

      [DataMember]
      public string Obec { get; set; }

      [DataMember]
      public string Okres { get; set; }
   }
}

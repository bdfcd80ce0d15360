/*
 * Carries AiseoNetOsoba.Zpusobilost as four strings: a Kod and Nazev pair, plus
 * OmezeniZpusobilosti and ZbaveniZpusobilosti. None of them is checked here.
 */
namespace Syvafen.KZR.Connector.Business
{
   using System.Runtime.Serialization;

   [DataContract]
   public class AiseoNETZpusobilost
   {
      [DataMember]
      public string ZpusobilostKod { get; set; }

      [DataMember]
      public string ZpusobilostNazev { get; set; }

      [DataMember]
      public string OmezeniZpusobilosti { get; set; }

      [DataMember]
      public string ZbaveniZpusobilosti { get; set; }
   }
}

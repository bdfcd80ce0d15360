/*
 * Holds a delivery address twice: as plain string fields and as a RuianNetAdresa in
 * DorucovaciStrukturovana. Each is set separately, and either may stay null.
 */
namespace Syvafen.KZR.Connector.Business
{
   using System.Runtime.Serialization;

   using Syvafen.Core;

   [DataContract]
   public class AiseoNETDorucovaciAdresa
   {
      [DataMember]
      public string DorucovaciAdresaTyp { get; set; }

      [DataMember]
      public string DorucovaciAdresa { get; set; }

      [DataMember]
      public string DorucovaciAdresaOd { get; set; }

      [DataMember]
      public string DorucovaciAdresaDo { get; set; }

      [DataMember]
      public RuianNetAdresa DorucovaciStrukturovana { get; set; }
   }
}

/*
 * Links AiseoNetOsoba.PartMan to one AiseoNETVazebniOsoba and its place in
 * AiseoNETMistoNarozeniUmrti. JeManzelstvi is a bool, so it reads false when never set.
 */
namespace Syvafen.KZR.Connector.Business
{
   using System.Runtime.Serialization;

   using Syvafen.Core;

   [DataContract]
   public class AiseoNETPartMan
   {
      [DataMember]
      public AiseoNETVazebniOsoba PartMan { get; set; }

      [DataMember]
      public AiseoNETMistoNarozeniUmrti MistoPartMan { get; set; }

      [DataMember]
      public bool JeManzelstvi { get; set; }
   }
}

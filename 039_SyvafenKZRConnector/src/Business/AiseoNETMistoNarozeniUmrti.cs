/*
 * Describes a place as ...Kod and ...Txt string pairs with separate ...KodCSU codes. It is reused
 * as MistoNarozeni and MistoUmrti of AiseoNetOsoba, MistoNarozeni of AiseoNETDite and MistoPartMan
 * of AiseoNETPartMan.
 */
namespace Syvafen.KZR.Connector.Business
{
   using System.Runtime.Serialization;

   [DataContract]
   public class AiseoNETMistoNarozeniUmrti
   {
      [DataMember]
      public string ObecKod { get; set; }

      [DataMember]
      public string ObecTxt { get; set; }

      [DataMember]
      public string OkresKod { get; set; }

      [DataMember]
      public string OkresTxt { get; set; }

      [DataMember]
      public string StatKod { get; set; }

      [DataMember]
      public string StatTxt { get; set; }

      [DataMember]
      public string ObecKodCSU { get; set; }

      [DataMember]
      public string OkresKodCSU { get; set; }

      [DataMember]
      public string StatKodCSU { get; set; }
   };
}

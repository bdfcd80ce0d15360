/*
 * Describes a related person, used for Matka, Otec and PartMan.PartMan. It repeats the identity
 * fields of AiseoNETDite but names its address AdresaPobytu and has no MistoNarozeni.
 */
namespace Syvafen.KZR.Connector.Business
{
   using System;
   using System.Runtime.Serialization;

   using Syvafen.Core;

   [DataContract]
   public class AiseoNETVazebniOsoba
   {
      [DataMember]
      public Guid Aifo { get; set; }

      [DataMember]
      public string RodneCislo { get; set; }

      /// <summary>
      /// DatumNarozeni is a non-nullable DateTime, so an unset value reads as DateTime.MinValue
      /// rather than null.
      /// </summary>
      [DataMember]
      public DateTime DatumNarozeni { get; set; }

      [DataMember]
      public string Prijmeni { get; set; }

      [DataMember]
      public string Jmeno { get; set; }

      [DataMember]
      public string RodnePrijmeni { get; set; }

      [DataMember]
      public AiseoNETAdresa AdresaPobytu { get; set; }

      [DataMember]
      public AiseoNETDorucovaciAdresa DorucovaciAdresa { get; set; }
   }
}

/*
 * Holds the search values Jmeno, Prijmeni, RodnePrijmeni, DatumNarozeni and RodneCislo.
 * DatumNarozeni is nullable, so null marks a date that was not given.
 */
namespace Syvafen.KZR.Connector.Business
{
   using System;
   using System.Runtime.Serialization;

   public class AiseoNetOsobaFiltr
   {
      [DataMember]
      public string Jmeno { get; set; }

      [DataMember]
      public string Prijmeni { get; set; }

      [DataMember]
      public string RodnePrijmeni { get; set; }

      [DataMember]
      public DateTime? DatumNarozeni { get; set; }

      [DataMember]
      public string RodneCislo { get; set; }
   }
}

namespace Syvafen.KZR.Connector.Business
{
   using System;
   using System.Runtime.Serialization;

   using Syvafen.Core;

   /// <summary>
   /// Child record of a person. DatumNarozeni is a non-nullable DateTime, so a missing date reads
   /// as DateTime.MinValue.
   /// </summary>
   [DataContract]
   public class AiseoNETDite
   {
      /// <summary>
      /// Aifo dítěte
      /// </summary>
      [DataMember]
      public Guid Aifo { get; set; }

      /// <summary>
      /// Rodne Cislo dítěte 
      /// </summary>
      [DataMember]
      public string RodneCislo { get; set; }

      /// <summary>
      /// Datum narození dítěte 
      /// </summary>
      [DataMember]
      public DateTime DatumNarozeni { get; set; }

      /// <summary>
      /// Příjmení dítěte 
      /// </summary>
      [DataMember]
      public string Prijmeni { get; set; }

      /// <summary>
      /// Jméno dítěte 
      /// </summary>
      [DataMember]
      public string Jmeno { get; set; }

      /// <summary>
      /// Rodné příjmení dítěte 
      /// </summary>
      [DataMember]
      public string RodnePrijmeni { get; set; }

      /// <summary>
      /// Místo narození umrtí objekt  
      /// </summary>
      [DataMember]
      public AiseoNETMistoNarozeniUmrti MistoNarozeni { get; set; }

      /// <summary>
      /// Adresa dítěte 
      /// </summary>
      [DataMember]
      public AiseoNETAdresa Adresa { get; set; }

      /// <summary>
      /// Doručovací adresa dítěte 
      /// </summary>
      [DataMember]
      public AiseoNETDorucovaciAdresa DorucovaciAdresa { get; set; }
   }
}

namespace Syvafen.KZR.Connector.Business
{
   using System;
   using System.Collections.Generic;
   using System.Runtime.Serialization;


   /// <summary>
   /// TRIDA PRO SERIALIZACI NA FRONT-END
   /// OsobaType z Sluzby AISE == CistaOUpravenaOsobaType
   /// </summary>
   [DataContract]
   public class AiseoNetOsoba
   {
      /// <summary>
      /// Aifo. 
      /// </summary>
      [DataMember]
      public Guid Aifo { get; set; }
      /// <summary>
      /// AifoStav. 
      /// </summary>
      [DataMember]
      public string AifoStav { get; set; }
      /// <summary>
      /// RodneCislo. 
      /// </summary>
      [DataMember]
      public string RodneCislo { get; set; }
      /// <summary>
      /// Prijmeni. 
      /// </summary>
      [DataMember]
      public string Prijmeni { get; set; }
      /// <summary>
      /// Jmeno. 
      /// </summary>
      [DataMember]
      public string Jmeno { get; set; }
      /// <summary>
      /// DatumNarozeni. 
      /// </summary>
      [DataMember]
      public DateTime DatumNarozeni { get; set; }
      /// <summary>
      /// MistoNarozeni. 
      /// </summary>
      [DataMember]
      public AiseoNETMistoNarozeniUmrti MistoNarozeni { get; set; }
      /// <summary>
      /// Pohlavi. 
      /// </summary>
      [DataMember]
      public string Pohlavi { get; set; }
      /// <summary>
      /// RodnePrijmeni. 
      /// </summary>
      [DataMember]
      public string RodnePrijmeni { get; set; }
      /// <summary>
      /// RodStavKod. 
      /// </summary>
      [DataMember]
      public string RodStavKod { get; set; }
      /// <summary>
      /// RodStavTxt. 
      /// </summary>
      [DataMember]
      public string RodStavTxt { get; set; }
      /// <summary>
      /// RodStavPl. 
      /// </summary>
      [DataMember]
      public string RodStavPl { get; set; }
      /// <summary>
      /// DatumUmrti. 
      /// </summary>
      [DataMember]
      public DateTime DatumUmrti { get; set; }
      /// <summary>
      /// MistoUmrti. 
      /// </summary>
      [DataMember]
      public AiseoNETMistoNarozeniUmrti MistoUmrti { get; set; }
      /// <summary>
      /// StObcanKod. 
      /// </summary>
      [DataMember]
      public string StObcanKod { get; set; }
      /// <summary>
      /// StObcanTxt. 
      /// </summary>
      [DataMember]
      public string StObcanTxt { get; set; }
      /// <summary>
      /// AdresaPobytu. 
      /// </summary>
      [DataMember]
      public AiseoNETAdresa AdresaPobytu { get; set; }
      /// <summary>
      /// TypPobytuKod. 
      /// </summary>
      [DataMember]
      public string TypPobytuKod { get; set; }
      /// <summary>
      /// TypPobytuTxt. 
      /// </summary>
      [DataMember]
      public string TypPobytuTxt { get; set; }
      /// <summary>
      /// PobytOd. 
      /// </summary>
      [DataMember]
      public DateTime PobytOd { get; set; }
      /// <summary>
      /// PobytDo. 
      /// </summary>
      [DataMember]
      public DateTime PobytDo { get; set; }
      /// <summary>
      /// DorucovaciAdresa. 
      /// </summary>
      [DataMember]
      public AiseoNETDorucovaciAdresa DorucovaciAdresa { get; set; }
      /// <summary>
      /// Zpusobilost. 
      /// </summary>
      [DataMember]
      public AiseoNETZpusobilost Zpusobilost { get; set; }

      /// <summary>
      /// StObcanKodCSU. 
      /// </summary>
      [DataMember]
      public string StObcanKodCSU { get; set; }
      /// <summary>
      /// ProhlUmr. 
      /// </summary>
      [DataMember]
      public string ProhlUmr { get; set; }
      /// <summary>
      /// UmrInterval. 
      /// </summary>
      [DataMember]
      public string UmrInterval { get; set; }
      /// <summary>
      /// StavOsobyDo. 
      /// </summary>
      [DataMember]
      public DateTime StavOsobyDo { get; set; }
      /// <summary>
      /// UmrPlatnost. 
      /// </summary>
      [DataMember]
      public string UmrPlatnost { get; set; }
      /// <summary>
      /// UmrDatNPM. 
      /// </summary>
      [DataMember]
      public string UmrDatNPM { get; set; }
      /// <summary>
      /// UmrCJ. 
      /// </summary>
      [DataMember]
      public string UmrCJ { get; set; }

      /// <summary>
      /// Matka. 
      /// </summary>
      [DataMember]
      public AiseoNETVazebniOsoba Matka { get; set; }
      /// <summary>
      /// Otec. 
      /// </summary>
      [DataMember]
      public AiseoNETVazebniOsoba Otec { get; set; }
      /// <summary>
      /// Deti. 
      /// </summary>
      [DataMember]
      public List<AiseoNETDite> Deti { get; set; }
      /// <summary>
      /// PartMan. 
      /// </summary>
      [DataMember]
      public AiseoNETPartMan PartMan { get; set; }
      /// <summary>
      /// Opatrovnik. 
      /// </summary>
      [DataMember]
      public AiseoNETOpatrovnik Opatrovnik { get; set; }
      /// <summary>
      /// PartManPuvodni. 
      /// </summary>
      [DataMember]
      public List<AiseoNetPartManPuvodni> PartManPuvodni { get; set; }
      /// <summary>
      /// OsobaDatumy. 
      /// </summary>
      [DataMember]
      public AiseoNETOsobaDatumy OsobaDatumy { get; set; }
      /// <summary>
      /// JmenoPuvodni. 
      /// </summary>
      [DataMember]
      public List<AiseoNETStrPuvodni> JmenoPuvodni { get; set; }
      /// <summary>
      /// PrijmeniPuvodni. 
      /// </summary>
      [DataMember]
      public List<AiseoNETStrPuvodni> PrijmeniPuvodni { get; set; }
      /// <summary>
      /// RodnePrijmeniPuvodni. 
      /// </summary>
      [DataMember]
      public List<AiseoNETStrPuvodni> RodnePrijmeniPuvodni { get; set; }

      /// <summary>
      /// Status AISE
      /// </summary>
      private Status _status = null;
      /// <summary>
      /// The getter never returns null. If nothing was assigned, it creates and keeps a Status set
      /// to OK, so serialization always emits a status.
      /// </summary>
      [DataMember]
      public Status Status
      {
         get
         {
            if (this._status == null)
            {
               this._status = new Status();
               this._status.Stav = enStav.OK;
            }
            return this._status;
         }

         set
         {
            // Assigning null is allowed. The next read then yields a fresh OK status again.
            this._status = value;
         }

      }

   }

   /// <summary>
   /// Wrapper for a list of persons with one overall status.
   /// </summary>
   [DataContract]
   public class AiseoNetOsobaSeznam
   {
      /// <summary>
      /// Status AISE
      /// </summary>
      public Status _status = null;
      [DataMember]
      public Status Status
      {
         get
         {
            // The status defaults lazily to OK, as in AiseoNetOsoba.
            if (this._status == null)
            {
               this._status = new Status();
               this._status.Stav = enStav.OK;
            }
            return this._status;
         }

         set
         {
            this._status = value;
         }

      }

      /// <summary>
      /// SeznamOsob.
      /// </summary>
      public List<AiseoNetOsoba> _seznamOsob;
      /// <summary>
      /// The property has no setter. Callers fill the list that the constructor creates.
      /// </summary>
      [DataMember]
      public List<AiseoNetOsoba> SeznamOsob
      {
         get
         {
            return this._seznamOsob ?? (_seznamOsob = new List<AiseoNetOsoba>());
         }
      }

      public AiseoNetOsobaSeznam() 
      {
         this._seznamOsob = new List<AiseoNetOsoba>();
      }
   }
}

/*
 * Groups ten string properties reached through AiseoNetOsoba.OsobaDatumy. None is parsed or
 * converted here.
 */
namespace Syvafen.KZR.Connector.Business
{
   using System.Runtime.Serialization;

   [DataContract]
   public class AiseoNETOsobaDatumy
   {
      [DataMember]
      public string ManzDNPMNeplatne { get; set; }

      [DataMember]
      public string ManzDNPMNeexistence { get; set; }

      [DataMember]
      public string ManzDNPMRozvod { get; set; }

      [DataMember]
      public string ManzZanikUmrti { get; set; }

      [DataMember]
      public string PartDNPMNeplatne { get; set; }

      [DataMember]
      public string PartDNPMNeexistence { get; set; }

      [DataMember]
      public string PartdDNPMZruseni { get; set; }

      [DataMember]
      public string PartZanikUmrti { get; set; }

      /// <summary>
      /// UmrDatNPM also exists directly on AiseoNetOsoba. The two properties are independent, and
      /// nothing here copies one into the other.
      /// </summary>
      [DataMember]
      public string UmrDatNPM { get; set; }

      [DataMember]
      public string DatumZruseniUdajeTP { get; set; }
   }
}

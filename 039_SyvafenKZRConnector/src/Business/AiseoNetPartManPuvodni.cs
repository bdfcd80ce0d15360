/*
 * One item of AiseoNetOsoba.PartManPuvodni. PartManOd, PartManDo and the PartManZrus pair stay
 * strings, and JeManzelstvi reads false when never set.
 */
namespace Syvafen.KZR.Connector.Business
{
   using System.Runtime.Serialization;

   [DataContract]
   public class AiseoNetPartManPuvodni
   {
      [DataMember]
      public string PartManOd { get; set; }

      [DataMember]
      public string PartManDo { get; set; }

      [DataMember]
      public string PartManZrusKod { get; set; }

      [DataMember]
      public string PartManZrusText { get; set; }

      [DataMember]
      public bool JeManzelstvi { get; set; }
   }
}

namespace Syvafen.KZR.Connector.Business
{
   using System.Runtime.Serialization;

   /// <summary>
   /// Result of an AIFO login for an organisation. jeAISV tells which source to read from.
   /// </summary>
   [DataContract]
   public class OrgPrihlasAifoResult 
   {
      /// <summary>
      /// Výsledek odpovědi ze služby
      /// </summary>
      [DataMember]
      public Status Status { get; set; }

      /// <summary>
      /// Je uživatel organizace, čtení z AISV.
      /// </summary>
      [DataMember]
      public bool jeAISV { get; set; }
   }
}

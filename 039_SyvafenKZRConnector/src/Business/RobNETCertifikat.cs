namespace Syvafen.KZR.Connector.Business
{
   using System;
   using System.Runtime.Serialization;

   /// <summary>
   /// Certificate details. The serial number is stored as a long, so a longer serial cannot be held
   /// here.
   /// </summary>
   [DataContract]
   public class RobNetCertifikat
   {
      /// <summary>
      /// Serioveho cislo z certifikatu
      /// </summary>
      [DataMember]
      public long SerioveCislo { get; set; }

      /// <summary>
      /// Vydavatel
      /// </summary>
      [DataMember]
      public string Vydavatel { get; set; }

      /// <summary>
      /// Platnost do.
      /// </summary>
      [DataMember]
      public DateTime PlatnostDo { get; set; }

      /// <summary>
      /// Odvolan od.
      /// </summary>
      [DataMember]
      public DateTime? OdvolanoOd { get; set; }
   }
}

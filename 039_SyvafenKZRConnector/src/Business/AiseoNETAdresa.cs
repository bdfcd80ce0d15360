/*
 * Carries one address as a flat data contract of string properties. It is used as Adresa of
 * AiseoNETDite and as AdresaPobytu of AiseoNETVazebniOsoba and AiseoNetOsoba. Every value,
 * including TypPobytuOd, is plain text, so nothing here parses or checks it, and any property left
 * unset stays null.
 */
namespace Syvafen.KZR.Connector.Business
{
   using System.Runtime.Serialization;

   using Syvafen.Core;

   [DataContract]
   public class AiseoNETAdresa
   {
      [DataMember]
      public string CisDomu { get; set; }

      [DataMember]
      public string CisDomuDruh { get; set; }

      [DataMember]
      public string CisO { get; set; }

      [DataMember]
      public string CisOZnak { get; set; }

      [DataMember]
      public string PSC { get; set; }

      /// <summary>
      /// Most values come as a ...Kod and ...Txt pair. Each property is set on its own, so nothing
      /// here keeps a pair in step.
      /// </summary>
      [DataMember]
      public string AdrStatutKod { get; set; }

      [DataMember]
      public string AdrStatutTxt { get; set; }

      [DataMember]
      public string UliceKod { get; set; }

      [DataMember]
      public string UliceTxt { get; set; }

      [DataMember]
      public string CObecKod { get; set; }

      [DataMember]
      public string CObecTxt { get; set; }

      [DataMember]
      public string MCObecKod { get; set; }

      [DataMember]
      public string MCObecTxt { get; set; }

      [DataMember]
      public string ObecKod { get; set; }

      [DataMember]
      public string ObecTxt { get; set; }

      [DataMember]
      public string OkresKod { get; set; }

      [DataMember]
      public string OkresTxt { get; set; }

      [DataMember]
      public string SpObecKod { get; set; }

      [DataMember]
      public string SpObecTxt { get; set; }

      [DataMember]
      public string TypPobytuKod { get; set; }

      [DataMember]
      public string TypPobytuTxt { get; set; }

      [DataMember]
      public string TypPobytuOd { get; set; }

      /// <summary>
      /// The five ...KodCSU properties are separate members beside the matching ...Kod properties.
      /// No code here fills one from the other.
      /// </summary>
      [DataMember]
      public string MCObecKodCSU { get; set; }

      [DataMember]
      public string CObecKodCSU { get; set; }

      [DataMember]
      public string ObecKodCSU { get; set; }

      [DataMember]
      public string OkresKodCSU { get; set; }

      [DataMember]
      public string SpObecKodCSU { get; set; }
   }
}

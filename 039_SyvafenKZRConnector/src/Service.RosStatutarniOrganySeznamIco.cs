using System.Collections.Generic;

using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;

using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.ISZR;
using Syvafen.KZR.ISZR.RosCtiSeznamIco;

using Ico2 = Syvafen.KZR.ISZR.RosCtiSeznamIco2;
using LokalniAifoType = Syvafen.KZR.ISZR.LokalniAifoType;
using StatutarniOrganStavTypeStav = Syvafen.KZR.ISZR.RosCtiSeznamIco.StatutarniOrganStavTypeStav;

namespace Syvafen.KZR.Connector
{
   internal partial class Service
   {
      #region Priprava modelu AISE + prihlaseni
      // Vytvori seznam statutarnich zastupcu. Vyuziva RuianCtiPrvekAdresniMisto. Vraci seznam pro naplneni do rosNETOsoba.seznamStatutOrganu.
      private static List<RosNetStatutarniOrgan> vytvoreniSeznamuStatutarnichOrganu(PravnickaOsobaResponseType osobaResponse, RosCtiSeznamIcoResponseType response, RosNetOsoba rosNETOsoba, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
      {
         // One entry is added per representative record accepted below. An empty input gives an
         // empty list.
         List<RosNetStatutarniOrgan> seznamStatutOrganu = new List<RosNetStatutarniOrgan>();

         // StatutarniOrganyStav is set on the shared rosNETOsoba. An accepted record sets "OK".
         // A null or non-Item0 record sets "Není oprávnění" only while no record was accepted.
         foreach (StatutarniOrganStavType statutarniOrgan in osobaResponse.StatutarniOrgany)
         {
            if (statutarniOrgan != null)
            {
               // A record is accepted only when its state is absent or Item0. Any other state
               // skips the record and falls through to the permission check below.
               if (!statutarniOrgan.stavSpecified || statutarniOrgan.stav == StatutarniOrganStavTypeStav.Item0) //Item0 == null
               {
                  rosNETOsoba.StatutarniOrganyStav = "OK";

                  RosNetStatutarniOrgan statutarniOrganPom = new RosNetStatutarniOrgan();
                  // The checks use exact runtime type comparison, so a derived type matches none
                  // of the branches. An int Item is unboxed straight into the company ID.
                  if (statutarniOrgan.Item.GetType() == typeof(int)) //ICO
                  {
                     statutarniOrganPom.StatutarniOrganIco = (int)statutarniOrgan.Item;
                  }
                  // A natural person carries either a name and address as text, or a local AIFO.
                  // The branch is chosen by the inner Item type.
                  if (statutarniOrgan.Item.GetType() == typeof(FoType)) //Fyzicka osoba
                  {
                     if (((FoType)statutarniOrgan.Item).Item.GetType() == typeof(FoTextemPobytType)) //FO textem
                     {
                        FoTextemPobytType FoTextem = (FoTextemPobytType)((FoType)statutarniOrgan.Item).Item;
                        statutarniOrganPom.NazevText = FoTextem.FoTextem;

                        // AdresaPobytu.Item is either free text or an int address-place code. The
                        // code is resolved through RuianCtiPrvekAdresniMisto, which may go online
                        // when jePozadovanOnlinePristup is true.
                        if (FoTextem.AdresaPobytu.Item.GetType() == typeof(string)) //Adresa FO textem
                        {
                           statutarniOrganPom.AdresaText = (string)FoTextem.AdresaPobytu.Item;
                        }
                        else //Adresa dle RUIAN
                        {
                           statutarniOrganPom.AdresaObj = RuianCtiPrvekAdresniMisto((int)FoTextem.AdresaPobytu.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                        }
                     }

                     if (((FoType)statutarniOrgan.Item).Item.GetType() == typeof(LokalniAifoType)) //FO AIFO
                     {
                        LokalniAifoType Aifo = (LokalniAifoType)((FoType)statutarniOrgan.Item).Item;
                        // The local AIFO from the reply is translated through the reply's MapaAifo
                        // before it is stored.
                        statutarniOrganPom.StatutarniOrganAifo = ZpracovaniCommon.DejAifo(response.MapaAifo, Aifo.Value);
                     }
                  }
                  // A named body gets the same text-or-code address handling as a natural person.
                  if (statutarniOrgan.Item.GetType() == typeof(NazevAdresaType)) //Valna skupina
                  {
                     statutarniOrganPom.NazevText = ((NazevAdresaType)statutarniOrgan.Item).Nazev;
                     if (((NazevAdresaType)statutarniOrgan.Item).Adresa.Item.GetType() == typeof(string)) //Adresa text
                     {
                        statutarniOrganPom.AdresaText = (string)((NazevAdresaType)statutarniOrgan.Item).Adresa.Item;
                     }
                     else //Adresa dle RUIAN
                     {
                        statutarniOrganPom.AdresaObj = RuianCtiPrvekAdresniMisto((int)((NazevAdresaType)statutarniOrgan.Item).Adresa.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                     }
                  }

                  seznamStatutOrganu.Add(statutarniOrganPom);
                  // The continue skips the permission check below, so only records that were
                  // not accepted can set "Není oprávnění".
                  continue;
               }
            }

            //Kontrola na opravneni zobrazovat statutarni organy + (pokud neni opravneni) kontrola jestli nebyla v jinem klientovi nastavena promenna na "OK" - kvuli bezici aplikaci v ON-line rezimu
            if (rosNETOsoba.StatutarniOrganyStav != "OK")
            {
               // This runs only while no record set "OK", so an accepted record is never
               // downgraded.
               rosNETOsoba.StatutarniOrganyStav = "Není oprávnění";
            }
         }//foreach

         return seznamStatutOrganu;
      }

      /// <summary>
      /// Vytvori seznam statutarnich organu (rosNETOsoba.seznamStatutOrganu) dle zaslane odpovedi ze sluzby ISZR.
      /// </summary>
      /// <param name="osobaResponse">Objekt, kde se nachazi pozadovana odpoved.</param>
      /// <param name="response">Cela odpoved ze sluzby ISZR.</param>
      /// <param name="rosNETOsoba">Zdrojovy objekt pro ziskani statutarnich organu.</param>
      /// <param name="jePozadovanOnlinePristup">Pokud true, tak data budou bran z online sluzby.</param>
      private static List<RosNetStatutarniOrgan> vytvoreniSeznamuStatutarnichOrganu(Ico2.PravnickaOsobaResponse2Type osobaResponse, Ico2.RosCtiSeznamIco2ResponseType response, RosNetOsoba rosNETOsoba, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
      {
         // This is the same flow as the overload above, but for the Ico2 reply, where one
         // representative record holds an Items array instead of a single Item.
         List<RosNetStatutarniOrgan> seznamStatutOrganu = new List<RosNetStatutarniOrgan>();

         foreach (Ico2.StatOrganZastupceResponseType statutarniOrgan in osobaResponse.StatutarniOrgany)
         {
            if (statutarniOrgan != null)
            {
               // The acceptance rule matches the other overload: the state is absent or Item0.
               if (!statutarniOrgan.stavSpecified || statutarniOrgan.stav == Ico2.StatOrganZastupceResponseTypeStav.Item0) //Item0 == null
               {
                  rosNETOsoba.StatutarniOrganyStav = "OK";

                  RosNetStatutarniOrgan statutarniOrganPom = new RosNetStatutarniOrgan();

                  //POLE Items nemusi obsahovat plati: 'Ico; FO; Valna skupina'
                  foreach (object item in statutarniOrgan.Items)
                  {
                     // Each element of Items is dispatched by its exact runtime type. Elements of
                     // other types set nothing.
                     if (item.GetType() == typeof(int)) //ICO
                     {
                        statutarniOrganPom.StatutarniOrganIco = (int)item;
                     }
                     if (item.GetType() == typeof(Ico2.FoType)) //Fyzicka osoba
                     {
                        if (((Ico2.FoType)item).Item.GetType() == typeof(Ico2.FoTextemPobytType)) //FO textem
                        {
                           Ico2.FoTextemPobytType FoTextem = (Ico2.FoTextemPobytType)((Ico2.FoType)item).Item;
                           statutarniOrganPom.NazevText = FoTextem.FoTextem;

                           if (FoTextem.AdresaPobytu.Item.GetType() == typeof(string)) //Adresa FO textem
                           {
                              statutarniOrganPom.AdresaText = (string)FoTextem.AdresaPobytu.Item;
                           }
                           else //Adresa dle RUIAN
                           {
                              // An int address is resolved through RUIAN with the same tokens and
                              // online flag as the caller.
                              statutarniOrganPom.AdresaObj = RuianCtiPrvekAdresniMisto((int)FoTextem.AdresaPobytu.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                           }
                        }

                        if (((Ico2.FoType)item).Item.GetType() == typeof(LokalniAifoType)) //FO AIFO
                        {
                           LokalniAifoType Aifo = (LokalniAifoType)((Ico2.FoType)item).Item;
                           // The AIFO is mapped through the Ico2 reply's own MapaAifo.
                           statutarniOrganPom.StatutarniOrganAifo = ZpracovaniCommon.DejAifo(response.MapaAifo, Aifo.Value);
                        }
                     }
                     if (item.GetType() == typeof(Ico2.NazevAdresaType)) //Valna skupina
                     {
                        statutarniOrganPom.NazevText = ((Ico2.NazevAdresaType)item).Nazev;
                        if (((Ico2.NazevAdresaType)item).Adresa.Item.GetType() == typeof(string)) //Adresa text
                        {
                           statutarniOrganPom.AdresaText = (string)((Ico2.NazevAdresaType)item).Adresa.Item;
                        }
                        else //Adresa dle RUIAN
                        {
                           statutarniOrganPom.AdresaObj = RuianCtiPrvekAdresniMisto((int)((Ico2.NazevAdresaType)item).Adresa.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                        }
                     }
                  }
                  // The add follows the Items loop: one entry per representative, whatever its Items hold.
                  seznamStatutOrganu.Add(statutarniOrganPom);
                  // The continue skips the permission check for accepted records.
                  continue;
               }
            }

            //Kontrola na opravneni zobrazovat statutarni organy + (pokud neni opravneni) kontrola jestli nebyla v jinem klientovi nastavena promenna na "OK" - kvuli bezici aplikaci v ON-line rezimu
            if (rosNETOsoba.StatutarniOrganyStav != "OK")
            {
               // This sets "Není oprávnění" only while no record was accepted.
               rosNETOsoba.StatutarniOrganyStav = "Není oprávnění";
            }
         }//foreach

         return seznamStatutOrganu;
      }


      #endregion

      // Služba pro prihlaseni
      private static readonly AuthService _authService = new AuthService();
   }
}

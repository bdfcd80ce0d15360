/*
 * Converts ROS responses about a person's agenda records and premises into the connector's RosNet
 * records, applying the caller's per-field permissions from the authorization token. The four
 * vytvoreniSeznamuOsobaAgendy overloads cover legal and natural persons in two response schemas:
 * legal persons yield at most one record, and natural persons yield one record per listed entry.
 * Each field goes through three checks in turn: token permission, presence of data, and the item's
 * stav flag. The outcome is written into a matching status string, and the names of released
 * fields are appended to the caller's vycetUdaju builder. Addresses given as a code rather than
 * text are resolved through RuianCtiPrvekAdresniMisto, which the two vytvoreniSeznamuProvozoven
 * overloads also use for premises.
 */
using Syvafen.Core;
using Syvafen.IDM;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;
using Syvafen.KZR.ISZR.RosCtiSeznamIco;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;
using System.Collections.Generic;
namespace Syvafen.KZR.Connector
{
  internal partial class Service
  {
    /// <summary>
    /// Builds the agenda list for a legal person from the RosCtiSeznamIco schema. The result holds
    /// zero or one record, because the response carries a single OsobaAgendy object rather than a
    /// collection. Each of the four fields is checked the same way: permission, then data, then
    /// stav. Every branch sets that field's status, so each returned record has a status for all
    /// four fields. vycetUdaju is appended to, never cleared, so the caller's existing contents
    /// stay in front of the new entries.
    /// </summary>
    internal static List<RosNetOsobaAgendy> vytvoreniSeznamuOsobaAgendy(PravnickaOsobaResponseType osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, System.Text.StringBuilder vycetUdaju, PrihlasovaciToken prihlasovaciToken)
    {
      // The list is created before the null check, so a response without OsobaAgendy returns an
      // empty list rather than null.
      List<RosNetOsobaAgendy> seznamOsobaAgendy = new List<RosNetOsobaAgendy>();
      if (osobaResponse.OsobaAgendy != null)
      {
        // Value fields stay at their defaults unless their status ends up "OK"; the status string
        // is what tells a reader whether the value was filled.
        RosNetOsobaAgendy osobaAgendyZaznam = new RosNetOsobaAgendy();
        // The permission check comes first, so a field the token does not cover is marked "Není
        // oprávnění" without even looking at whether the response contains it.
        if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.ObchodniNazev))
        {
          // Both the wrapper and its Udaj element must be non-null. If either is missing, the
          // status becomes "Nejsou data" and nothing is appended to vycetUdaju.
          if (osobaResponse.OsobaAgendy.NazevOsoby != null && osobaResponse.OsobaAgendy.NazevOsoby.NazevOsobyUdaj != null)
          {
            // The value is released when stav was not sent at all (stavSpecified false) or when
            // stav equals U. Any other stav value is treated as not released.
            if (!osobaResponse.OsobaAgendy.NazevOsoby.NazevOsobyUdaj.stavSpecified || osobaResponse.OsobaAgendy.NazevOsoby.NazevOsobyUdaj.stav == NazevOsobyStavTypeStav.U)
            {
              osobaAgendyZaznam.ObchodniNazevStav = "OK";
              osobaAgendyZaznam.ObchodniNazev = osobaResponse.OsobaAgendy.NazevOsoby.NazevOsobyUdaj.Value;
              vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) + ", ");
            }
            else
            {
              // A stav other than U gives the same "Není oprávnění" status as a missing token
              // permission. A consumer therefore cannot tell these two cases apart from the status
              // alone.
              osobaAgendyZaznam.ObchodniNazevStav = "Není oprávnění";
            }
          }
          else
          {
            // "Nejsou data" is only reachable when the token grants the field, so it means
            // permitted but absent.
            osobaAgendyZaznam.ObchodniNazevStav = "Nejsou data";
          }
        }
        else
        {
          // Without the ObchodniNazev permission the name is never copied and never listed in
          // vycetUdaju.
          osobaAgendyZaznam.ObchodniNazevStav = "Není oprávnění";
        }
        // The address follows the same three-step pattern as the name. The difference is the
        // branch on the runtime type of Item, which decides which of the two address properties
        // gets filled.
        if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.AdresaSidla))
        {
          if (osobaResponse.OsobaAgendy.AdresaSidla != null && osobaResponse.OsobaAgendy.AdresaSidla.AdresaSidlaUdaj != null)
          {
            if (!osobaResponse.OsobaAgendy.AdresaSidla.AdresaSidlaUdaj.stavSpecified || osobaResponse.OsobaAgendy.AdresaSidla.AdresaSidlaUdaj.stav == StavRosType.U)
            {
              osobaAgendyZaznam.AdresaSidlaStav = "OK";
              // Item is typed as object. Exactly one of AdresaSidlaText or AdresaSidlaObj is set:
              // text when Item is a string, the resolved object otherwise.
              if (osobaResponse.OsobaAgendy.AdresaSidla.AdresaSidlaUdaj.Item.GetType() == typeof(string))
              {
                osobaAgendyZaznam.AdresaSidlaText = (string)osobaResponse.OsobaAgendy.AdresaSidla.AdresaSidlaUdaj.Item;
              }
              else
              {
                // A non-string Item is unboxed as int and treated as an address-point code. It is
                // passed on to RuianCtiPrvekAdresniMisto together with both tokens and the
                // online-access flag, which govern that lookup.
                osobaAgendyZaznam.AdresaSidlaObj = RuianCtiPrvekAdresniMisto((int)osobaResponse.OsobaAgendy.AdresaSidla.AdresaSidlaUdaj.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
              }
              // The field name is appended only after the value branch succeeds, with a trailing
              // ", " separator. For example, granting and receiving name and address adds two
              // entries, each followed by ", ".
              vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.AdresaSidla) + ", ");
            }
            else
            {
              osobaAgendyZaznam.AdresaSidlaStav = "Není oprávnění";
            }
          }
          else
          {
            osobaAgendyZaznam.AdresaSidlaStav = "Nejsou data";
          }
        }
        else
        {
          osobaAgendyZaznam.AdresaSidlaStav = "Není oprávnění";
        }
        // The date when the authorization began uses the same checks. Its Value is copied as-is
        // when released.
        if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumVznikuOpravneni))
        {
          if (osobaResponse.OsobaAgendy.DatumVznikuOpravneni != null && osobaResponse.OsobaAgendy.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj != null)
          {
            if (!osobaResponse.OsobaAgendy.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.stavSpecified || osobaResponse.OsobaAgendy.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.stav == StavRosType.U)
            {
              osobaAgendyZaznam.DatumVznikuOpravneniStav = "OK";
              osobaAgendyZaznam.DatumVznikuOpravneni = osobaResponse.OsobaAgendy.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.Value;
              vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumVznikuOpravneni) + ", ");
            }
            else
            {
              osobaAgendyZaznam.DatumVznikuOpravneniStav = "Není oprávnění";
            }
          }
          else
          {
            osobaAgendyZaznam.DatumVznikuOpravneniStav = "Nejsou data";
          }
        }
        else
        {
          osobaAgendyZaznam.DatumVznikuOpravneniStav = "Není oprávnění";
        }
        // The end date is handled last with the same checks. A missing DatumZanikuOpravneni
        // element yields "Nejsou data", not an empty date marked "OK".
        if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumZanikuOpravneni))
        {
          if (osobaResponse.OsobaAgendy.DatumZanikuOpravneni != null && osobaResponse.OsobaAgendy.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj != null)
          {
            if (!osobaResponse.OsobaAgendy.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.stavSpecified || osobaResponse.OsobaAgendy.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.stav == StavRosType.U)
            {
              osobaAgendyZaznam.DatumZanikuOpravneniStav = "OK";
              osobaAgendyZaznam.DatumZanikuOpravneni = osobaResponse.OsobaAgendy.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.Value;
              vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumZanikuOpravneni) + ", ");
            }
            else
            {
              osobaAgendyZaznam.DatumZanikuOpravneniStav = "Není oprávnění";
            }
          }
          else
          {
            osobaAgendyZaznam.DatumZanikuOpravneniStav = "Nejsou data";
          }
        }
        else
        {
          osobaAgendyZaznam.DatumZanikuOpravneniStav = "Není oprávnění";
        }
        // The single record is added only inside the null check, which caps the list for a legal
        // person at one element.
        seznamOsobaAgendy.Add(osobaAgendyZaznam);
      }
      return seznamOsobaAgendy;
    }
    /// <summary>
    /// Natural-person variant for the RosCtiSeznamIco schema. OsobyAgendy is a collection, so one
    /// RosNetOsobaAgendy is produced per entry, in the response's order, each with the same
    /// four-field checks as the legal-person overload. The difference is that vycetUdaju is written
    /// only while processing the first entry.
    /// </summary>
    internal static List<RosNetOsobaAgendy> vytvoreniSeznamuOsobaAgendy(FyzickaOsobaResponseType osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, System.Text.StringBuilder vycetUdaju, PrihlasovaciToken prihlasovaciToken)
    {
      List<RosNetOsobaAgendy> seznamOsobaAgendy = new List<RosNetOsobaAgendy>();
      // This flag limits vycetUdaju to field names released on the first entry, so repeated
      // entries do not list the same field again.
      bool prvniZaznam = true;
      if (osobaResponse.OsobyAgendy != null)
      {
        // If OsobyAgendy is null the loop is skipped and an empty list is returned. An empty
        // collection gives the same result.
        foreach (OsobaAgendyResponseType osoba in osobaResponse.OsobyAgendy)
        {
          RosNetOsobaAgendy osobaAgendyZaznam = new RosNetOsobaAgendy();
          if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.ObchodniNazev))
          {
            if (osoba.NazevOsoby != null && osoba.NazevOsoby.NazevOsobyUdaj != null)
            {
              if (!osoba.NazevOsoby.NazevOsobyUdaj.stavSpecified || osoba.NazevOsoby.NazevOsobyUdaj.stav == NazevOsobyStavTypeStav.U)
              {
                osobaAgendyZaznam.ObchodniNazevStav = "OK";
                osobaAgendyZaznam.ObchodniNazev = osoba.NazevOsoby.NazevOsobyUdaj.Value;
                // Because only the first entry's outcome counts, a field that is absent or not
                // released on the first entry but present on a later one is not listed at all.
                // Example: entry 1 without a name and entry 2 with one yields ObchodniNazevStav
                // "OK" on record 2 but no name in vycetUdaju.
                if (prvniZaznam)
                {
                  vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) + ", ");
                }
              }
              else
              {
                osobaAgendyZaznam.ObchodniNazevStav = "Není oprávnění";
              }
            }
            else
            {
              osobaAgendyZaznam.ObchodniNazevStav = "Nejsou data";
            }
          }
          else
          {
            osobaAgendyZaznam.ObchodniNazevStav = "Není oprávnění";
          }
          if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.AdresaSidla))
          {
            if (osoba.AdresaSidla != null && osoba.AdresaSidla.AdresaSidlaUdaj != null)
            {
              if (!osoba.AdresaSidla.AdresaSidlaUdaj.stavSpecified || osoba.AdresaSidla.AdresaSidlaUdaj.stav == StavRosType.U)
              {
                osobaAgendyZaznam.AdresaSidlaStav = "OK";
                // Same string-or-code split as for legal persons. Each entry resolves its own
                // code, so a list of N coded addresses makes N calls to RuianCtiPrvekAdresniMisto.
                if (osoba.AdresaSidla.AdresaSidlaUdaj.Item.GetType() == typeof(string))
                {
                  osobaAgendyZaznam.AdresaSidlaText = (string)osoba.AdresaSidla.AdresaSidlaUdaj.Item;
                }
                else
                {
                  osobaAgendyZaznam.AdresaSidlaObj = RuianCtiPrvekAdresniMisto((int)osoba.AdresaSidla.AdresaSidlaUdaj.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
                // The address name is appended once, and only if the first entry's address passed
                // all three checks.
                if (prvniZaznam)
                {
                  vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.AdresaSidla) + ", ");
                }
              }
              else
              {
                osobaAgendyZaznam.AdresaSidlaStav = "Není oprávnění";
              }
            }
            else
            {
              osobaAgendyZaznam.AdresaSidlaStav = "Nejsou data";
            }
          }
          else
          {
            osobaAgendyZaznam.AdresaSidlaStav = "Není oprávnění";
          }
          if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumVznikuOpravneni))
          {
            if (osoba.DatumVznikuOpravneni != null && osoba.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj != null)
            {
              if (!osoba.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.stavSpecified || osoba.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.stav == StavRosType.U)
              {
                osobaAgendyZaznam.DatumVznikuOpravneniStav = "OK";
                osobaAgendyZaznam.DatumVznikuOpravneni = osoba.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.Value;
                if (prvniZaznam)
                {
                  vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumVznikuOpravneni) + ", ");
                }
              }
              else
              {
                osobaAgendyZaznam.DatumVznikuOpravneniStav = "Není oprávnění";
              }
            }
            else
            {
              osobaAgendyZaznam.DatumVznikuOpravneniStav = "Nejsou data";
            }
          }
          else
          {
            osobaAgendyZaznam.DatumVznikuOpravneniStav = "Není oprávnění";
          }
          if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumZanikuOpravneni))
          {
            if (osoba.DatumZanikuOpravneni != null && osoba.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj != null)
            {
              if (!osoba.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.stavSpecified || osoba.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.stav == StavRosType.U)
              {
                osobaAgendyZaznam.DatumZanikuOpravneniStav = "OK";
                osobaAgendyZaznam.DatumZanikuOpravneni = osoba.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.Value;
                if (prvniZaznam)
                {
                  vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumZanikuOpravneni) + ", ");
                }
              }
              else
              {
                osobaAgendyZaznam.DatumZanikuOpravneniStav = "Není oprávnění";
              }
            }
            else
            {
              osobaAgendyZaznam.DatumZanikuOpravneniStav = "Nejsou data";
            }
          }
          else
          {
            osobaAgendyZaznam.DatumZanikuOpravneniStav = "Není oprávnění";
          }

          seznamOsobaAgendy.Add(osobaAgendyZaznam);
          // The flag is cleared after the first record has been added, whatever the statuses on
          // that record were. From the second entry on, nothing more goes into vycetUdaju.
          prvniZaznam = false;
        }
      }
      return seznamOsobaAgendy;
    }
    /// <summary>
    /// Same logic as the first overload, but over the RosCtiSeznamIco2 types. Its stav enums come
    /// from that namespace, so the comparisons name them fully rather than using the imported
    /// RosCtiSeznamIco types.
    /// </summary>
    internal static List<RosNetOsobaAgendy> vytvoreniSeznamuOsobaAgendy(Syvafen.KZR.ISZR.RosCtiSeznamIco2.PravnickaOsobaResponse2Type osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, System.Text.StringBuilder vycetUdaju, PrihlasovaciToken prihlasovaciToken)
    {
      List<RosNetOsobaAgendy> seznamOsobaAgendy = new List<RosNetOsobaAgendy>();
      if (osobaResponse.OsobaAgendy != null)
      {
        RosNetOsobaAgendy osobaAgendyZaznam = new RosNetOsobaAgendy();
        if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.ObchodniNazev))
        {
          if (osobaResponse.OsobaAgendy.NazevOsoby != null && osobaResponse.OsobaAgendy.NazevOsoby.NazevOsobyUdaj != null)
          {
            // NazevOsobyStavTypeStav.U is taken from the RosCtiSeznamIco2 namespace. Enums with
            // the same name in the two namespaces are distinct types and are not interchangeable.
            if (!osobaResponse.OsobaAgendy.NazevOsoby.NazevOsobyUdaj.stavSpecified || osobaResponse.OsobaAgendy.NazevOsoby.NazevOsobyUdaj.stav == Syvafen.KZR.ISZR.RosCtiSeznamIco2.NazevOsobyStavTypeStav.U)
            {
              osobaAgendyZaznam.ObchodniNazevStav = "OK";
              osobaAgendyZaznam.ObchodniNazev = osobaResponse.OsobaAgendy.NazevOsoby.NazevOsobyUdaj.Value;
              vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) + ", ");
            }
            else
            {
              osobaAgendyZaznam.ObchodniNazevStav = "Není oprávnění";
            }
          }
          else
          {
            osobaAgendyZaznam.ObchodniNazevStav = "Nejsou data";
          }
        }
        else
        {
          osobaAgendyZaznam.ObchodniNazevStav = "Není oprávnění";
        }
        if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.AdresaSidla))
        {
          if (osobaResponse.OsobaAgendy.AdresaSidla != null && osobaResponse.OsobaAgendy.AdresaSidla.AdresaSidlaUdaj != null)
          {
            // The address, start date and end date in this schema compare against
            // RosCtiSeznamIco2.StavRosType.U. Only the name uses its own stav enum.
            if (!osobaResponse.OsobaAgendy.AdresaSidla.AdresaSidlaUdaj.stavSpecified || osobaResponse.OsobaAgendy.AdresaSidla.AdresaSidlaUdaj.stav == Syvafen.KZR.ISZR.RosCtiSeznamIco2.StavRosType.U)
            {
              osobaAgendyZaznam.AdresaSidlaStav = "OK";
              if (osobaResponse.OsobaAgendy.AdresaSidla.AdresaSidlaUdaj.Item.GetType() == typeof(string))
              {
                osobaAgendyZaznam.AdresaSidlaText = (string)osobaResponse.OsobaAgendy.AdresaSidla.AdresaSidlaUdaj.Item;
              }
              else
              {
                osobaAgendyZaznam.AdresaSidlaObj = RuianCtiPrvekAdresniMisto((int)osobaResponse.OsobaAgendy.AdresaSidla.AdresaSidlaUdaj.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
              }
              vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.AdresaSidla) + ", ");
            }
            else
            {
              osobaAgendyZaznam.AdresaSidlaStav = "Není oprávnění";
            }
          }
          else
          {
            osobaAgendyZaznam.AdresaSidlaStav = "Nejsou data";
          }
        }
        else
        {
          osobaAgendyZaznam.AdresaSidlaStav = "Není oprávnění";
        }
        if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumVznikuOpravneni))
        {
          if (osobaResponse.OsobaAgendy.DatumVznikuOpravneni != null && osobaResponse.OsobaAgendy.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj != null)
          {
            if (!osobaResponse.OsobaAgendy.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.stavSpecified || osobaResponse.OsobaAgendy.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.stav == Syvafen.KZR.ISZR.RosCtiSeznamIco2.StavRosType.U)
            {
              osobaAgendyZaznam.DatumVznikuOpravneniStav = "OK";
              osobaAgendyZaznam.DatumVznikuOpravneni = osobaResponse.OsobaAgendy.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.Value;
              vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumVznikuOpravneni) + ", ");
            }
            else
            {
              osobaAgendyZaznam.DatumVznikuOpravneniStav = "Není oprávnění";
            }
          }
          else
          {
            osobaAgendyZaznam.DatumVznikuOpravneniStav = "Nejsou data";
          }
        }
        else
        {
          osobaAgendyZaznam.DatumVznikuOpravneniStav = "Není oprávnění";
        }
        if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumZanikuOpravneni))
        {
          if (osobaResponse.OsobaAgendy.DatumZanikuOpravneni != null && osobaResponse.OsobaAgendy.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj != null)
          {
            if (!osobaResponse.OsobaAgendy.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.stavSpecified || osobaResponse.OsobaAgendy.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.stav == Syvafen.KZR.ISZR.RosCtiSeznamIco2.StavRosType.U)
            {
              osobaAgendyZaznam.DatumZanikuOpravneniStav = "OK";
              osobaAgendyZaznam.DatumZanikuOpravneni = osobaResponse.OsobaAgendy.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.Value;
              vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumZanikuOpravneni) + ", ");
            }
            else
            {
              osobaAgendyZaznam.DatumZanikuOpravneniStav = "Není oprávnění";
            }
          }
          else
          {
            osobaAgendyZaznam.DatumZanikuOpravneniStav = "Nejsou data";
          }
        }
        else
        {
          osobaAgendyZaznam.DatumZanikuOpravneniStav = "Není oprávnění";
        }
        seznamOsobaAgendy.Add(osobaAgendyZaznam);
      }
      return seznamOsobaAgendy;
    }
    /// <summary>
    /// Natural-person variant for the RosCtiSeznamIco2 schema. It mirrors the second overload: one
    /// record per OsobyAgendy entry, with vycetUdaju written only for fields released on the first
    /// entry.
    /// </summary>
    internal static List<RosNetOsobaAgendy> vytvoreniSeznamuOsobaAgendy(Syvafen.KZR.ISZR.RosCtiSeznamIco2.FyzickaOsobaResponse2Type osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, System.Text.StringBuilder vycetUdaju, PrihlasovaciToken prihlasovaciToken)
    {
      List<RosNetOsobaAgendy> seznamOsobaAgendy = new List<RosNetOsobaAgendy>();
      bool prvniZaznam = true;
      if (osobaResponse.OsobyAgendy != null)
      {
        foreach (Syvafen.KZR.ISZR.RosCtiSeznamIco2.OsobaAgendyResponseType osoba in osobaResponse.OsobyAgendy)
        {
          RosNetOsobaAgendy osobaAgendyZaznam = new RosNetOsobaAgendy();
          if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.ObchodniNazev))
          {
            if (osoba.NazevOsoby != null && osoba.NazevOsoby.NazevOsobyUdaj != null)
            {
              // The release rule is the same as elsewhere: an unset stav or stav U copies the
              // name, and any other value gives "Není oprávnění".
              if (!osoba.NazevOsoby.NazevOsobyUdaj.stavSpecified || osoba.NazevOsoby.NazevOsobyUdaj.stav == Syvafen.KZR.ISZR.RosCtiSeznamIco2.NazevOsobyStavTypeStav.U)
              {
                osobaAgendyZaznam.ObchodniNazevStav = "OK";
                osobaAgendyZaznam.ObchodniNazev = osoba.NazevOsoby.NazevOsobyUdaj.Value;
                if (prvniZaznam)
                {
                  vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.ObchodniNazev) + ", ");
                }
              }
              else
              {
                osobaAgendyZaznam.ObchodniNazevStav = "Není oprávnění";
              }
            }
            else
            {
              osobaAgendyZaznam.ObchodniNazevStav = "Nejsou data";
            }
          }
          else
          {
            osobaAgendyZaznam.ObchodniNazevStav = "Není oprávnění";
          }
          if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.AdresaSidla))
          {
            if (osoba.AdresaSidla != null && osoba.AdresaSidla.AdresaSidlaUdaj != null)
            {
              if (!osoba.AdresaSidla.AdresaSidlaUdaj.stavSpecified || osoba.AdresaSidla.AdresaSidlaUdaj.stav == Syvafen.KZR.ISZR.RosCtiSeznamIco2.StavRosType.U)
              {
                osobaAgendyZaznam.AdresaSidlaStav = "OK";
                if (osoba.AdresaSidla.AdresaSidlaUdaj.Item.GetType() == typeof(string))
                {
                  osobaAgendyZaznam.AdresaSidlaText = (string)osoba.AdresaSidla.AdresaSidlaUdaj.Item;
                }
                else
                {
                  osobaAgendyZaznam.AdresaSidlaObj = RuianCtiPrvekAdresniMisto((int)osoba.AdresaSidla.AdresaSidlaUdaj.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
                }
                // As in the other natural-person overload, the address name reaches vycetUdaju
                // only from the first entry.
                if (prvniZaznam)
                {
                  vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.AdresaSidla) + ", ");
                }
              }
              else
              {
                osobaAgendyZaznam.AdresaSidlaStav = "Není oprávnění";
              }
            }
            else
            {
              osobaAgendyZaznam.AdresaSidlaStav = "Nejsou data";
            }
          }
          else
          {
            osobaAgendyZaznam.AdresaSidlaStav = "Není oprávnění";
          }
          if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumVznikuOpravneni))
          {
            if (osoba.DatumVznikuOpravneni != null && osoba.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj != null)
            {
              if (!osoba.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.stavSpecified || osoba.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.stav == Syvafen.KZR.ISZR.RosCtiSeznamIco2.StavRosType.U)
              {
                osobaAgendyZaznam.DatumVznikuOpravneniStav = "OK";
                osobaAgendyZaznam.DatumVznikuOpravneni = osoba.DatumVznikuOpravneni.DatumVznikuOpravneniUdaj.Value;
                if (prvniZaznam)
                {
                  vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumVznikuOpravneni) + ", ");
                }
              }
              else
              {
                osobaAgendyZaznam.DatumVznikuOpravneniStav = "Není oprávnění";
              }
            }
            else
            {
              osobaAgendyZaznam.DatumVznikuOpravneniStav = "Nejsou data";
            }
          }
          else
          {
            osobaAgendyZaznam.DatumVznikuOpravneniStav = "Není oprávnění";
          }
          if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatumZanikuOpravneni))
          {
            if (osoba.DatumZanikuOpravneni != null && osoba.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj != null)
            {
              if (!osoba.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.stavSpecified || osoba.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.stav == Syvafen.KZR.ISZR.RosCtiSeznamIco2.StavRosType.U)
              {
                osobaAgendyZaznam.DatumZanikuOpravneniStav = "OK";
                osobaAgendyZaznam.DatumZanikuOpravneni = osoba.DatumZanikuOpravneni.DatumZanikuOpravneniUdaj.Value;
                if (prvniZaznam)
                {
                  vycetUdaju.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatumZanikuOpravneni) + ", ");
                }
              }
              else
              {
                osobaAgendyZaznam.DatumZanikuOpravneniStav = "Není oprávnění";
              }
            }
            else
            {
              osobaAgendyZaznam.DatumZanikuOpravneniStav = "Nejsou data";
            }
          }
          else
          {
            osobaAgendyZaznam.DatumZanikuOpravneniStav = "Není oprávnění";
          }

          seznamOsobaAgendy.Add(osobaAgendyZaznam);
          // Set after the Add, so the first record's checks have already run with the flag still
          // true.
          prvniZaznam = false;
        }
      }
      return seznamOsobaAgendy;
    }
    /// <summary>
    /// Builds the premises list from a RosOsoba, producing one RosNetProvozovna per
    /// RosProvozovnaSeznam item in order. Unlike the agenda overloads, there are no per-field
    /// permission checks or status strings here, and vycetUdaju is not touched. The tokens only
    /// reach the address lookup.
    /// </summary>
    private static List<RosNetProvozovna> vytvoreniSeznamuProvozoven(RosOsoba rosOsoba, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
    {
      List<RosNetProvozovna> seznamProvozoven = new List<RosNetProvozovna>();
      // The loop reads RosProvozovnaSeznam directly, without a null check, so the caller must
      // supply a non-null list. An empty list returns an empty result.
      foreach (RosProvozovna provozovna in rosOsoba.RosProvozovnaSeznam)
      {
        RosNetProvozovna provozovnaZaznam = new RosNetProvozovna();
        provozovnaZaznam.Icp = provozovna.Icp;
        provozovnaZaznam.DatumZahajeniCinnosti = provozovna.DatumZahajeniCinnosti;
        provozovnaZaznam.DatumUkonceniCinnosti = provozovna.DatumUkonceniCinnosti;
        // The text address takes precedence. The code is consulted only when AdresaText is null,
        // so at most one of AdresaText and AdresaObj is filled.
        if (provozovna.AdresaText != null)
        {
          provozovnaZaznam.AdresaText = provozovna.AdresaText;
        }
        else
        {
          // When both AdresaText and AdresaKod are null, the record keeps neither address and is
          // still added to the list.
          if (provozovna.AdresaKod != null)
          {
            // The outer check already guarantees AdresaKod has a value, so the inner condition
            // always takes GetValueOrDefault and the Defaults.DefaultInt branch is not reached.
            provozovnaZaznam.AdresaObj = RuianCtiPrvekAdresniMisto((provozovna.AdresaKod != null ? provozovna.AdresaKod.GetValueOrDefault() : Defaults.DefaultInt), autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
          }
        }
        seznamProvozoven.Add(provozovnaZaznam);
      }
      return seznamProvozoven;
    }
    /// <summary>
    /// Builds the premises list from a RosCtiPodleUdaju2 natural-person state response. As in the
    /// RosOsoba overload, there is no permission filtering; each Provozovny item yields one record
    /// with its ICP, dates and either a text or a resolved address.
    /// </summary>
    private static List<RosNetProvozovna> vytvoreniSeznamuProvozoven(Syvafen.KZR.ISZR.RosCtiPodleUdaju2.FyzickaOsobaHrStavResponseType osobaResponse, AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup, PrihlasovaciToken prihlasovaciToken)
    {
      List<RosNetProvozovna> seznamProvozoven = new List<RosNetProvozovna>();
      foreach (Syvafen.KZR.ISZR.RosCtiPodleUdaju2.ProvozovnaStavType provozovna in osobaResponse.Provozovny)
      {
        RosNetProvozovna provozovnaZaznam = new RosNetProvozovna();
        provozovnaZaznam.Icp = provozovna.Icp;
        // Value is read without a null check, so each premises in this response must carry a start
        // date.
        provozovnaZaznam.DatumZahajeniCinnosti = provozovna.DatumZahajeniCinnosti.Value;
        // The end date is optional. When it is absent, DatumUkonceniCinnosti keeps the record's
        // default value.
        if (provozovna.DatumUkonceniCinnosti != null)
        {
          provozovnaZaznam.DatumUkonceniCinnosti = provozovna.DatumUkonceniCinnosti.Value;
        }
        // The address branches on Item's runtime type: a string becomes AdresaText, and any other
        // value is unboxed as int for the lookup. AdresaProvozovny and its Item must be non-null.
        if (provozovna.AdresaProvozovny.Item.GetType() == typeof(string))
        {
          provozovnaZaznam.AdresaText = (string)provozovna.AdresaProvozovny.Item;
        }
        else
        {
          // Each coded premises address triggers its own RuianCtiPrvekAdresniMisto call, using the
          // same tokens and online-access flag as the person's own address.
          provozovnaZaznam.AdresaObj = RuianCtiPrvekAdresniMisto((int)provozovna.AdresaProvozovny.Item, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
        }
        seznamProvozoven.Add(provozovnaZaznam);
      }
      return seznamProvozoven;
    }
  }
}

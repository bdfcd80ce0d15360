/*
 * Fills the output objects of the ROS (basic registry of persons) and RUIAN (address registry)
 * lookups from their service or database sources. The three naplneniAtributuRosNetOsobaCtiIco
 * overloads take one person from a CtiSeznamIco response: the version 1 natural person, the
 * version 2 natural person and the version 2 legal person. They check each data item against the
 * caller's AutorizacniToken and set a matching state string on RosNetOsoba: "OK", "Nejsou data" or
 * "Není oprávnění". Each returns a StringBuilder listing the Czech names of the items that were
 * filled, each followed by ", ". naplneniAtributuRuianNetAdresa copies an RnAdresniMisto into a
 * RuianNetAdresa and replaces missing dates with DateTime.MinValue.
 */
using System;
using System.Data.SqlClient;
using System.Linq;
using System.ServiceModel;
using System.ServiceModel.Channels;
using System.Text;
using System.Xml.XPath;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector.ContractBase;
using Syvafen.IDM.Connector.Exceptions;
using Syvafen.IDM.Connector.ISING.BezpecnostniText;
using Syvafen.IDM.Connector.ISING.Test;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;
using Syvafen.KZR.Connector.Core;
using Syvafen.KZR.ISZR.Prijemce;
using Syvafen.KZR.ISZR.Priznak;
using Syvafen.KZR.ISZR.RosCtiSeznamIco;
using Syvafen.KZR.ISZR.RosCtiSeznamIco2;
using Syvafen.KZR.ISZR.RosVerifikaceFOPO;
using Syvafen.KZR.ISZR.RosVerifikaceFOPO2;
using Syvafen.KZR.ISZR.RuianCtiSeznamAdres;
using Syvafen.KZR.ISZR.RuianReverseGeocode;
using Syvafen.KZR.ISZR.RuianVratAdresu;
using log4net;
using PriznakType = Syvafen.KZR.ISZR.RosCtiSeznamIco.PriznakType;
using ServiceConnector = Syvafen.KZR.Business.ServiceConnector;

namespace Syvafen.KZR.Connector
{
  internal partial class Service : IService
  {
    #region Pomocné metody pro jednoduché metody (např. Sing)

    /// <summary>
    /// Metoda pro naplnění atributů RosNetOsoba. Tato metoda se využívá ve variantě, kdy se jedná o FO osobu.
    /// </summary>
    /// <param name="ico">ico</param>
    /// <param name="rosNETOsoba">RosNETOsoba</param>
    /// <param name="osobaResponse">FyzickaOsobaResponseType</param>
    /// <param name="response">RosCtiSeznamIcoResponseType</param>
    /// <param name="autorizacniToken">AutorizacniToken</param>
    /// <param name="jePozadovanOnlinePristup">JePozadovanOnlinePristup</param>
    /// <param name="prihlasovaciToken">PrihlasovaciToken</param>
    /// <param name="jeFO">TypOsoby</param>
    private static StringBuilder naplneniAtributuRosNetOsobaCtiIco(int ico, RosNetOsoba rosNETOsoba,
      FyzickaOsobaResponseType osobaResponse, RosCtiSeznamIcoResponseType response,
      IDM.Business.AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup,
      IDM.Business.PrihlasovaciToken prihlasovaciToken, bool jeFO)
    {
      // Holds the Czech names of the items filled for this person, as "name, " fragments in
      // processing order. For example, with only Ico and PravniForma authorised and present, it
      // ends as "<Ico name>, <PravniForma name>, ", with a trailing separator left for the caller
      // to handle.
      StringBuilder posloupnostZpracovaniSeznamu = new StringBuilder();

      // A natural person has no statutory bodies in this response. When authorised, the state is
      // therefore always "Nejsou data" and never "OK", and no name is appended.
      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.StatutarniOrgany))
      {
        rosNETOsoba.StatutarniOrganyStav = "Nejsou data";
      }
      else
      {
        rosNETOsoba.StatutarniOrganyStav = "Není oprávnění";
      }

      // Ico is taken without a null or state check. An authorised Ico is always reported as "OK",
      // and its name is the first appended when authorised.
      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Ico))
      {
        posloupnostZpracovaniSeznamu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Ico) + ", ");
        rosNETOsoba.IcoStav = "OK";
        rosNETOsoba.Ico = osobaResponse.Ico;
      }
      else
      {
        rosNETOsoba.IcoStav = "Není oprávnění";
      }

      // TypOsoby comes only from the jeFO flag, not from the response. true gives 1 and false
      // gives 2, and its state is always "OK".
      rosNETOsoba.TypOsobyStav = "OK";
      if (jeFO)
      {
        rosNETOsoba.TypOsoby = 1;
      }
      else
      {
        rosNETOsoba.TypOsoby = 2;
      }

      //nastavení kolekce osoba agendy
      rosNETOsoba.OsobaAgendyColObj = vytvoreniSeznamuOsobaAgendy(osobaResponse, autorizacniToken,
        jePozadovanOnlinePristup, posloupnostZpracovaniSeznamu, prihlasovaciToken);

      // Three outcomes are possible. Without the right the state is "Není oprávnění". With the
      // right and no element it is "Nejsou data". With the element it depends on its own state
      // flag.
      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniForma))
      {
        if (osobaResponse.PravniForma != null)
        {
          // The element's stav counts only when stavSpecified is true. If stav is absent, the
          // value is treated as OK. For example, stavSpecified=false with any stav gives "OK", and
          // stavSpecified=true with a non-OK stav gives "Není oprávnění".
          if (osobaResponse.PravniForma.stavSpecified &&
              (osobaResponse.PravniForma.stav != ISZR.RosCtiSeznamIco.PravniFormaStavResponseTypeStav.OK))
          {
            rosNETOsoba.PravniFormaStav = "Není oprávnění";
          }
          else
          {
            // The name is appended only on the OK path, so the returned list names just the items
            // actually copied.
            posloupnostZpracovaniSeznamu.Append(
              autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniForma) + ", ");
            rosNETOsoba.PravniFormaStav = "OK";
            rosNETOsoba.PravniFormaKod = osobaResponse.PravniForma.KodPravniFormy;
          }
        }
        else
        {
          rosNETOsoba.PravniFormaStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.PravniFormaStav = "Není oprávnění";
      }

      // Same pattern as the legal form: an element state other than OK is reported to the caller
      // as missing permission, not as missing data.
      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniStav))
      {
        if (osobaResponse.PravniStav != null)
        {
          if (osobaResponse.PravniStav.stavSpecified &&
              (osobaResponse.PravniStav.stav != ISZR.RosCtiSeznamIco.PravniStavStavResponseTypeStav.OK))
          {
            rosNETOsoba.PravniStavStav = "Není oprávnění";
          }
          else
          {
            posloupnostZpracovaniSeznamu.Append(
              autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniStav) + ", ");
            rosNETOsoba.PravniStavStav = "OK";
            rosNETOsoba.PravniStavKod = osobaResponse.PravniStav.KodPravnihoStavu;
          }
        }
        else
        {
          rosNETOsoba.PravniStavStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.PravniStavStav = "Není oprávnění";
      }

      // Unlike the other items, no "OK" is set here. The name is appended only if
      // DatovaSchrankaStav reads "OK" after vytvoreniSeznamuDatovychSchranek, which receives
      // rosNETOsoba, so it can set that state.
      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatovaSchrankaROS))
      {
        if (osobaResponse.DatoveSchranky != null)
        {
          rosNETOsoba.DatovaSchrankaColObj = vytvoreniSeznamuDatovychSchranek(osobaResponse, rosNETOsoba);
          if (rosNETOsoba.DatovaSchrankaStav == "OK")
            posloupnostZpracovaniSeznamu.Append(
              autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatovaSchrankaROS) + ", ");
        }
        else
        {
          rosNETOsoba.DatovaSchrankaStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";
      }

      // The entrepreneur block is gated by the FyzickaOsoba right and uses the Fo element and its
      // own state flag. Only on the OK path is the full response passed on, so the entrepreneur
      // object can be built.
      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.FyzickaOsoba))
      {
        if (osobaResponse.Fo != null)
        {
          // An unspecified Fo state counts as OK, as with the legal form and legal status.
          if (osobaResponse.Fo.stavSpecified && osobaResponse.Fo.stav != ISZR.RosCtiSeznamIco.FoStavTypeStav.OK)
          {
            rosNETOsoba.PodnikatelStav = "Není oprávnění";
          }
          else
          {
            rosNETOsoba.PodnikatelStav = "OK";
            rosNETOsoba.PodnikatelObj = vytvoreniPodnikatele(osobaResponse, response, autorizacniToken,
              jePozadovanOnlinePristup, prihlasovaciToken);
            posloupnostZpracovaniSeznamu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.FyzickaOsoba) +
                                                ", ");
          }
        }
        else
        {
          rosNETOsoba.PodnikatelStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.PodnikatelStav = "Není oprávnění";
      }

      // Establishments are marked "OK" whenever the element is present, before the list is built.
      // No element state is checked here.
      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Provozovny))
      {
        if (osobaResponse.Provozovny != null)
        {
          rosNETOsoba.ProvozovnyStav = "OK";
          rosNETOsoba.ProvozovnaColObj = vytvoreniSeznamuProvozoven(osobaResponse, autorizacniToken,
            jePozadovanOnlinePristup, prihlasovaciToken);
          posloupnostZpracovaniSeznamu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Provozovny) +
                                              ", ");
        }
        else
        {
          rosNETOsoba.ProvozovnyStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.ProvozovnyStav = "Není oprávnění";
      }

      //předpokládá se, že se nejedná o živnostníka, jinak by tady byla větévka s cenzurovaným datem
      rosNETOsoba.DatumAktualizace = DateTime.MinValue;
      // DatumAktualizace is fixed to DateTime.MinValue just above. The verification date is the
      // response time from OdpovedInfo, so OdpovedInfo must be non-null.
      rosNETOsoba.DatumOvereni = response.OdpovedInfo.CasOdpovedi;

      // The caller owns the returned builder. Its content depends on the ordering above, so
      // reordering the blocks changes the reported sequence.
      return posloupnostZpracovaniSeznamu;
    }

    /// <summary>
    /// Overload for the version 2 natural-person response. The steps and order match the version 1
    /// overload, but the element states are compared with the ISZR.RosCtiSeznamIco2 enums. A change
    /// to one natural-person overload usually needs the same change in the other.
    /// </summary>
    private static StringBuilder naplneniAtributuRosNetOsobaCtiIco(int ico, RosNetOsoba rosNETOsoba,
      FyzickaOsobaResponse2Type osobaResponse, RosCtiSeznamIco2ResponseType response,
      IDM.Business.AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup,
      IDM.Business.PrihlasovaciToken prihlasovaciToken, bool jeFO)
    {
      StringBuilder posloupnostZpracovaniSeznamu = new StringBuilder();

      // As in version 1, a natural person never gets "OK" for statutory bodies, only "Nejsou data"
      // or "Není oprávnění".
      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.StatutarniOrgany))
      {
        rosNETOsoba.StatutarniOrganyStav = "Nejsou data";
      }
      else
      {
        rosNETOsoba.StatutarniOrganyStav = "Není oprávnění";
      }

      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Ico))
      {
        posloupnostZpracovaniSeznamu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Ico) + ", ");
        rosNETOsoba.IcoStav = "OK";
        rosNETOsoba.Ico = osobaResponse.Ico;
      }
      else
      {
        rosNETOsoba.IcoStav = "Není oprávnění";
      }

      rosNETOsoba.TypOsobyStav = "OK";
      if (jeFO)
      {
        rosNETOsoba.TypOsoby = 1;
      }
      else
      {
        rosNETOsoba.TypOsoby = 2;
      }

      //nastavení kolekce osoba agendy
      rosNETOsoba.OsobaAgendyColObj = vytvoreniSeznamuOsobaAgendy(osobaResponse, autorizacniToken,
        jePozadovanOnlinePristup, posloupnostZpracovaniSeznamu, prihlasovaciToken);

      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniForma))
      {
        if (osobaResponse.PravniForma != null)
        {
          // Compares against the RosCtiSeznamIco2 enum, because the version 2 response has its own
          // generated state types.
          if (osobaResponse.PravniForma.stavSpecified &&
              (osobaResponse.PravniForma.stav != ISZR.RosCtiSeznamIco2.PravniFormaStavResponseTypeStav.OK))
          {
            rosNETOsoba.PravniFormaStav = "Není oprávnění";
          }
          else
          {
            posloupnostZpracovaniSeznamu.Append(
              autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniForma) + ", ");
            rosNETOsoba.PravniFormaStav = "OK";
            rosNETOsoba.PravniFormaKod = osobaResponse.PravniForma.KodPravniFormy;
          }
        }
        else
        {
          rosNETOsoba.PravniFormaStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.PravniFormaStav = "Není oprávnění";
      }

      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniStav))
      {
        if (osobaResponse.PravniStav != null)
        {
          if (osobaResponse.PravniStav.stavSpecified &&
              (osobaResponse.PravniStav.stav != ISZR.RosCtiSeznamIco2.PravniStavStavResponseTypeStav.OK))
          {
            rosNETOsoba.PravniStavStav = "Není oprávnění";
          }
          else
          {
            posloupnostZpracovaniSeznamu.Append(
              autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniStav) + ", ");
            rosNETOsoba.PravniStavStav = "OK";
            rosNETOsoba.PravniStavKod = osobaResponse.PravniStav.KodPravnihoStavu;
          }
        }
        else
        {
          rosNETOsoba.PravniStavStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.PravniStavStav = "Není oprávnění";
      }

      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatovaSchrankaROS))
      {
        if (osobaResponse.DatoveSchranky != null)
        {
          rosNETOsoba.DatovaSchrankaColObj = vytvoreniSeznamuDatovychSchranek(osobaResponse, rosNETOsoba);
          // "OK" is not set here either. The name is appended only when DatovaSchrankaStav equals
          // "OK" after the builder call.
          if (rosNETOsoba.DatovaSchrankaStav == "OK")
            posloupnostZpracovaniSeznamu.Append(
              autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatovaSchrankaROS) + ", ");
        }
        else
        {
          rosNETOsoba.DatovaSchrankaStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";
      }

      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.FyzickaOsoba))
      {
        if (osobaResponse.Fo != null)
        {
          // An unspecified Fo state counts as OK, so the entrepreneur is built and its name
          // appended.
          if (osobaResponse.Fo.stavSpecified && osobaResponse.Fo.stav != ISZR.RosCtiSeznamIco2.FoStavTypeStav.OK)
          {
            rosNETOsoba.PodnikatelStav = "Není oprávnění";
          }
          else
          {
            rosNETOsoba.PodnikatelStav = "OK";
            rosNETOsoba.PodnikatelObj = vytvoreniPodnikatele(osobaResponse, response, autorizacniToken,
              jePozadovanOnlinePristup, prihlasovaciToken);
            posloupnostZpracovaniSeznamu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.FyzickaOsoba) +
                                                ", ");
          }
        }
        else
        {
          rosNETOsoba.PodnikatelStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.PodnikatelStav = "Není oprávnění";
      }

      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Provozovny))
      {
        if (osobaResponse.Provozovny != null)
        {
          rosNETOsoba.ProvozovnyStav = "OK";
          // Establishment state is "OK" as soon as the element exists, whatever the built list
          // contains.
          rosNETOsoba.ProvozovnaColObj = vytvoreniSeznamuProvozoven(osobaResponse, autorizacniToken,
            jePozadovanOnlinePristup, prihlasovaciToken);
          posloupnostZpracovaniSeznamu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Provozovny) +
                                              ", ");
        }
        else
        {
          rosNETOsoba.ProvozovnyStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.ProvozovnyStav = "Není oprávnění";
      }

      //předpokládá se, že se nejedná o živnostníka, jinak by tady byla větévka s cenzurovaným datem
      rosNETOsoba.DatumAktualizace = DateTime.MinValue;
      // Needs response.OdpovedInfo to be non-null.
      rosNETOsoba.DatumOvereni = response.OdpovedInfo.CasOdpovedi;

      return posloupnostZpracovaniSeznamu;
    }

    /// <summary>
    /// Overload for a version 2 legal person. It differs from the natural-person flow in three
    /// ways. Statutory bodies are handled last, from real data. PodnikatelStav can never be "OK".
    /// The establishment name is appended before the list is built, not after. The jeFO flag still
    /// sets TypOsoby, so a legal person passed with jeFO=true is recorded as type 1.
    /// </summary>
    private static StringBuilder naplneniAtributuRosNetOsobaCtiIco(int ico, RosNetOsoba rosNETOsoba,
      PravnickaOsobaResponse2Type osobaResponse, RosCtiSeznamIco2ResponseType response,
      IDM.Business.AutorizacniToken autorizacniToken, bool jePozadovanOnlinePristup,
      IDM.Business.PrihlasovaciToken prihlasovaciToken, bool jeFO)
    {
      StringBuilder posloupnostZpracovaniSeznamu = new StringBuilder();

      // Unlike the natural-person overloads, StatutarniOrganyStav is not set first. It is set only
      // in the final block, so Ico becomes the first item examined.
      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Ico))
      {
        posloupnostZpracovaniSeznamu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Ico) + ", ");
        rosNETOsoba.IcoStav = "OK";
        rosNETOsoba.Ico = osobaResponse.Ico;
      }
      else
      {
        rosNETOsoba.IcoStav = "Není oprávnění";
      }

      rosNETOsoba.TypOsobyStav = "OK";
      if (jeFO)
      {
        rosNETOsoba.TypOsoby = 1;
      }
      else
      {
        rosNETOsoba.TypOsoby = 2;
      }

      //nastavení kolekce osoba agendy
      rosNETOsoba.OsobaAgendyColObj = vytvoreniSeznamuOsobaAgendy(osobaResponse, autorizacniToken,
        jePozadovanOnlinePristup, posloupnostZpracovaniSeznamu, prihlasovaciToken);

      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniForma))
      {
        if (osobaResponse.PravniForma != null)
        {
          if (osobaResponse.PravniForma.stavSpecified &&
              (osobaResponse.PravniForma.stav != ISZR.RosCtiSeznamIco2.PravniFormaStavResponseTypeStav.OK))
          {
            rosNETOsoba.PravniFormaStav = "Není oprávnění";
          }
          else
          {
            posloupnostZpracovaniSeznamu.Append(
              autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniForma) + ", ");
            rosNETOsoba.PravniFormaStav = "OK";
            rosNETOsoba.PravniFormaKod = osobaResponse.PravniForma.KodPravniFormy;
          }
        }
        else
        {
          rosNETOsoba.PravniFormaStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.PravniFormaStav = "Není oprávnění";
      }

      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.PravniStav))
      {
        if (osobaResponse.PravniStav != null)
        {
          if (osobaResponse.PravniStav.stavSpecified &&
              (osobaResponse.PravniStav.stav != ISZR.RosCtiSeznamIco2.PravniStavStavResponseTypeStav.OK))
          {
            rosNETOsoba.PravniStavStav = "Není oprávnění";
          }
          else
          {
            posloupnostZpracovaniSeznamu.Append(
              autorizacniToken.CeskyNazevPolozky(enOpravneniROS.PravniStav) + ", ");
            rosNETOsoba.PravniStavStav = "OK";
            rosNETOsoba.PravniStavKod = osobaResponse.PravniStav.KodPravnihoStavu;
          }
        }
        else
        {
          rosNETOsoba.PravniStavStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.PravniStavStav = "Není oprávnění";
      }

      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.DatovaSchrankaROS))
      {
        if (osobaResponse.DatoveSchranky != null)
        {
          rosNETOsoba.DatovaSchrankaColObj = vytvoreniSeznamuDatovychSchranek(osobaResponse, rosNETOsoba);
          if (rosNETOsoba.DatovaSchrankaStav == "OK")
            posloupnostZpracovaniSeznamu.Append(
              autorizacniToken.CeskyNazevPolozky(enOpravneniROS.DatovaSchrankaROS) + ", ");
        }
        else
        {
          rosNETOsoba.DatovaSchrankaStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.DatovaSchrankaStav = "Není oprávnění";
      }

      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.Provozovny))
      {
        if (osobaResponse.Provozovny != null)
        {
          // Appending before the list is built keeps the returned order. A name ends up in the
          // list even if vytvoreniSeznamuProvozoven fails, because an exception would propagate
          // out of this method anyway.
          posloupnostZpracovaniSeznamu.Append(autorizacniToken.CeskyNazevPolozky(enOpravneniROS.Provozovny) +
                                              ", ");
          rosNETOsoba.ProvozovnyStav = "OK";
          rosNETOsoba.ProvozovnaColObj = vytvoreniSeznamuProvozoven(osobaResponse, autorizacniToken,
            jePozadovanOnlinePristup, prihlasovaciToken);
        }
        else
        {
          rosNETOsoba.ProvozovnyStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.ProvozovnyStav = "Není oprávnění";
      }

      // A legal person has no entrepreneur part in this response. When authorised, the state is
      // always "Nejsou data", and no name is appended.
      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.FyzickaOsoba))
      {
        rosNETOsoba.PodnikatelStav = "Nejsou data";
      }
      else
      {
        rosNETOsoba.PodnikatelStav = "Není oprávnění";
      }

      // The statutory-body builder receives rosNETOsoba and the response. The name is appended
      // only if StatutarniOrganyStav reads "OK" after that call. When the right is present but the
      // element is null, the state is "Nejsou data".
      if (autorizacniToken.JeOpravneniPolozky(enOpravneniROS.StatutarniOrgany))
      {
        if (osobaResponse.StatutarniOrgany != null)
        {
          rosNETOsoba.StatutarniOrganColObj = vytvoreniSeznamuStatutarnichOrganu(osobaResponse, response,
            rosNETOsoba, autorizacniToken, jePozadovanOnlinePristup, prihlasovaciToken);
          if (rosNETOsoba.StatutarniOrganyStav == "OK")
            posloupnostZpracovaniSeznamu.Append(
              autorizacniToken.CeskyNazevPolozky(enOpravneniROS.StatutarniOrgany) + ", ");
        }
        else
        {
          rosNETOsoba.StatutarniOrganyStav = "Nejsou data";
        }
      }
      else
      {
        rosNETOsoba.StatutarniOrganyStav = "Není oprávnění";
      }

      //předpokládá se, že se nejedná o živnostníka, jinak by tady byla větévka s cenzurovaným datem
      rosNETOsoba.DatumAktualizace = DateTime.MinValue;
      // The date handling matches the natural-person overloads: no update date, and the response
      // time as the verification date.
      rosNETOsoba.DatumOvereni = response.OdpovedInfo.CasOdpovedi;

      return posloupnostZpracovaniSeznamu;
    }

    /// <summary>
    /// Naplní atributy RuianNetAdresa objektem RnAdresniMisto.
    /// </summary>
    /// <param name="rnAdresniMisto">RnAdresniMisto</param>
    /// <param name="ruianNetAdresa">RuianNetAdresa</param>
    private static void naplneniAtributuRuianNetAdresa(RnAdresniMisto rnAdresniMisto, RuianNetAdresa ruianNetAdresa)
    {
      // rnAdresniMisto must be non-null, and so must its RnStavebniObjekt, which is dereferenced
      // below without a check. A null building object raises NullReferenceException.
      ruianNetAdresa.AdresniMistoKod = rnAdresniMisto.Kod;

      // Without a street, UliceNazev keeps whatever value ruianNetAdresa already had.
      if (rnAdresniMisto.RnUlice != null)
        ruianNetAdresa.UliceNazev = rnAdresniMisto.RnUlice.Nazev;

      // Only the part of municipality is null-checked. When it exists, RnObec and RnOkres are
      // dereferenced directly and must be present.
      if (rnAdresniMisto.RnStavebniObjekt.RnCastObce != null)
      {
        ruianNetAdresa.CastObceNazev = rnAdresniMisto.RnStavebniObjekt.RnCastObce.Nazev;
        ruianNetAdresa.OkresNazev = rnAdresniMisto.RnStavebniObjekt.RnCastObce.RnObec.RnOkres.Nazev;
        ruianNetAdresa.ObecNazev = rnAdresniMisto.RnStavebniObjekt.RnCastObce.RnObec.Nazev;
      }

      // Convert.ToInt16 throws OverflowException for house numbers outside -32768..32767.
      ruianNetAdresa.CisloDomovni = Convert.ToInt16(rnAdresniMisto.CisloDomovni);
      // The cast to EnTypCislaDomovniho accepts any numeric TypKod, even one that matches no named
      // member.
      ruianNetAdresa.TypCislaDomovniho = (EnTypCislaDomovniho) rnAdresniMisto.RnStavebniObjekt.TypKod;
      ruianNetAdresa.CisloOrientacniHodnota = rnAdresniMisto.CisloOrientacniHodnota;
      ruianNetAdresa.CisloOrientacniPismeno = rnAdresniMisto.CisloOrientacniPismeno;

      // A missing update date becomes DateTime.MinValue, so later readers always find a value and
      // can test for MinValue instead of null.
      ruianNetAdresa.DatumAktualizace = rnAdresniMisto.DatumAktualizace;
      if (!ruianNetAdresa.DatumAktualizace.HasValue)
        ruianNetAdresa.DatumAktualizace = DateTime.MinValue;

      // Same replacement for the verification date: null becomes DateTime.MinValue.
      ruianNetAdresa.DatumOvereni = rnAdresniMisto.DatumOvereni;
      if (!ruianNetAdresa.DatumOvereni.HasValue)
      {
        ruianNetAdresa.DatumOvereni = DateTime.MinValue;
      }


      // Without a postal record, PostaNazev and PSC stay unchanged. When present, PSC goes through
      // Convert.ToInt32, which throws on text that is not numeric.
      if (rnAdresniMisto.RnAdresniPosta != null)
      {
        ruianNetAdresa.PostaNazev = rnAdresniMisto.RnAdresniPosta.Nazev;
        ruianNetAdresa.PSC = Convert.ToInt32(rnAdresniMisto.RnAdresniPosta.PSC);
      }

      // The ISKN building id is copied without a check, so it may carry a null or empty source
      // value into the output.
      ruianNetAdresa.BudovaId = rnAdresniMisto.RnStavebniObjekt.IsknBudovaId;
      ruianNetAdresa.TypCislaDomovniho = (EnTypCislaDomovniho) rnAdresniMisto.RnStavebniObjekt.TypKod;

      // Only when a city district (MOMC) is linked is its name copied. Otherwise MOMCNazev keeps
      // its earlier value.
      if (rnAdresniMisto.RnStavebniObjekt.RnMOMC != null)
      {
        ruianNetAdresa.MOMCNazev = rnAdresniMisto.RnStavebniObjekt.RnMOMC.Nazev;
      }

      // The voting-district code is copied even when no RnVolebniOkrsek record is attached. VOKod
      // can therefore be set while the district details below are not.
      ruianNetAdresa.VOKod = rnAdresniMisto.VoKod;

      // With a district record, its number and validity range are copied. The update date comes
      // from RnSoubor.GetLastDatumSouboruVO(), not from the district record itself.
      if (rnAdresniMisto.RnVolebniOkrsek != null)
      {
        ruianNetAdresa.VOCislo = rnAdresniMisto.RnVolebniOkrsek.Cislo;
        ruianNetAdresa.VoDatumPlatnostOd = rnAdresniMisto.RnVolebniOkrsek.PlatiOd;
        ruianNetAdresa.VoDatumPlatnostDo = rnAdresniMisto.RnVolebniOkrsek.PlatiDo;
        ruianNetAdresa.VoDatumAktualizace = RnSoubor.GetLastDatumSouboruVO();
      }
      else
      {
        // Without a district record, existing values are kept and only null dates are set to
        // DateTime.MinValue. For example, a VoDatumPlatnostOd already set on ruianNetAdresa
        // survives, and a null VoDatumPlatnostDo becomes MinValue.
        if (!ruianNetAdresa.VoDatumPlatnostOd.HasValue)
          ruianNetAdresa.VoDatumPlatnostOd = DateTime.MinValue;

        if (!ruianNetAdresa.VoDatumPlatnostDo.HasValue)
          ruianNetAdresa.VoDatumPlatnostDo = DateTime.MinValue;

        if (!ruianNetAdresa.VoDatumAktualizace.HasValue)
          ruianNetAdresa.VoDatumAktualizace = DateTime.MinValue;
      }
    }

    #endregion
  }
}

using System;
using System.ServiceModel;
using System.Runtime.Serialization;

using Syvafen.KZR.Connector.Business;
using Syvafen.IDM.Business;
using Syvafen.IDM.Connector;

namespace Syvafen.KZR.Connector
{
    /// <summary>
    /// The namespace is part of the wire contract. Changing it breaks every client generated
    /// against the current one. Overloaded operations such as AisvPrihlasId and AisvOdhlasId carry
    /// an explicit Name because a contract cannot expose two operations under one name. Those Name
    /// values are what clients call, so renaming the C# methods leaves the wire contract alone, but
    /// changing a Name breaks existing clients. Every operation except ServiceInfo takes the login
    /// token, so ServiceInfo is the only call made without it.
    /// </summary>
    [ServiceContract(Namespace = "http://registry-vendor.example/KZR")]
    public interface IFactory
    {

        /// <summary>
        /// Vyhledání adresních míst v sadě dat ETÚ - RÚIAN.
        /// </summary>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="jePozadovanOlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="ruianNetAdresaFiltr">Objekt pro filtrování stranovaného výstupu.</param>
        /// <returns>Vrací seznam vyhovujících adresních míst.</returns>
        [OperationContract]
        RuianNetAdresaSeznam RuianVyhledejPrvekAdresniMisto(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr);

        /// <summary>
        /// Poskytnutí informací o adresním místě z ETÚ NSESSS - RÚIAN. 
        /// </summary>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="cinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="idAdresnihoMista">Jednoznačný identifikátor adresního místa. Položka je plněna pouze v případě, pokud je požadováno plné znění adresy - opakovaný výskyt</param>
        /// <param name="formatAdresy">Formát adresy v odpovědi služby.</param>
        /// <param name="jePozadovanOnlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <returns>Vrací informaci o adresním místě pokud bylo v RÚIAN nalezeno jediné adresní místo nebo seznam nalezených adresních míst pokud nebylo nalezeno v RÚIAN žádné adresní místo nebo bylo nalezeno více adresních míst.</returns>
        [OperationContract]
        RuianNetAdresa RuianCtiPrvekAdresniMisto(PrihlasovaciToken prihlasovaciToken, string agenda, string cinnost, string duvodUcel, int idAdresnihoMista, enFormatAdresy formatAdresy, string kodAplikace, bool jePozadovanOnlinePristup);

        /// <summary>
        /// Informace o aktuálním stavu lokální úložiště RUIAN včetně datumu od kterého je nutné si načítat data RUIAN pomocí služby RuianDejSeznamAdresnichMistAktualOdData.
        /// </summary>
        /// <returns>Vrací informaci o aktuálním stavu lokální úložiště RUIAN včetně datumu od kterého je nutné si načítat data RUIAN pomocí služby RuianDejSeznamAdresnichMistAktualOdData.</returns>
        [OperationContract]
        RuianDatum RuianDejDatumAktualLU(PrihlasovaciToken prihlasovaciToken);

        /// <summary>
        /// Poskytuje seznam adresních míst, které byly v ETÚ vytvořeny, změněny nebo zrušeny ze strany orgánů veřejné moci od zadaného data.
        /// </summary>
        /// <param name="datumAktualizaceOd">Datum od kterého se mají načítat aktuální data RUIAN. Službu RuianDejDatumAktualLU je možné volat maximálně jednou za 24h.</param>
        /// <param name="okresNazev">Obsahuje okres konkrétní obce, ke které se má vyhledávání vztahovat.</param>
        /// <param name="okresKod">Jednoznačný kód okresu obce. Tento parametr má přednost před okresNazev a má smysl pouze pokud je plněn kodObce.</param>
        /// <param name="obecNazev">Obsahuje vlastní název obce, ke které se má vyhledávání vztahovat. Toto pole je vhodné pouze v rámci daného okresu.</param>
        /// <param name="obecKod">Jednoznačný kód obce. Tento parametr má smysl pouze pokud je plněn kodObce.</param>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <returns>Seznam adresních míst, které byly v ETÚ vytvořeny, změněny nebo zrušeny ze strany orgánů veřejné moci od zadaného data.</returns>
        [OperationContract]
        RuianNetAdresaSeznamAktual RuianDejSeznamAdresnichMistAktualOdData(DateTime datumAktualizaceOd, string okresNazev, int? okresKod, string obecNazev, int? obecKod, PrihlasovaciToken prihlasovaciToken);

        /// <summary>
        /// Čtení seznamu FO podle identifikace adresy u pobytu osoby 
        /// </summary>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="jePozadovanOnlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="adresniMistoKod">Kód adresního místa.</param>
        /// <param name="robNETOsobaFiltr">Vstupní objekt stranování a třídění.</param>
        /// <returns>Vrací seznam FO podle informace u pobytu osoby.</returns>
        [OperationContract]
        RobNETOsobaSeznam RobCtiPodleUdajuFOsAdresou(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RobNETOsobaFiltr robNETOsobaFiltr);

        /// <summary>
        /// Čtení seznamu podle údajů FO
        /// </summary>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="jePozadovanOnlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="ruianNetAdresaFiltr">Objekt adresního místa pro vstupní hledání.</param>
        /// <param name="robNETOsobaFiltr">Objekt FO pro vstupní hledání.</param>
        /// <returns>Vrací seznam FO.</returns>
        [OperationContract]
        RobNETOsobaSeznam RobCtiPodleUdaju(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RobNETOsobaFiltr robNETOsobaFiltr);

        /// <summary>
        /// Zjištění osoby podle jejího AIFO
        /// </summary>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="jePozadovanOlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="aifo">Absolútní identifikátor fyzické osoby.</param>
        /// <param name="priznakVyuziti">Příznak využití AIFO/RAIFO pro daný AIS.</param>
        /// <returns>Vrací osobu na základě zadaného AIFO.</returns>
        [OperationContract]
        RobNetOsoba RobCtiAIFO(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup, Guid aifo, enPriznakVyuziti priznakVyuziti);


        /// <summary>
        /// Čtení seznamu FO podle identifikace adresy u pobytu osoby 
        /// </summary>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="jePozadovanOnlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="adresniMistoKod">Kód adresního místa.</param>
        /// <param name="robNETOsobaFiltr">Vstupní objekt stranování a třídění.</param>
        /// <returns>Vrací seznam FO podle informace u pobytu osoby.</returns>
        [OperationContract]
        RobNETOsobaSeznam RobCtiPodleUdajuFOsAdresou2(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RobNETOsobaFiltr robNETOsobaFiltr);

        /// <summary>
        /// Čtení seznamu podle údajů FO
        /// </summary>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="jePozadovanOnlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="ruianNetAdresaFiltr">Objekt adresního místa pro vstupní hledání.</param>
        /// <param name="robNETOsobaFiltr">Objekt FO pro vstupní hledání.</param>
        /// <returns>Vrací seznam FO.</returns>
        [OperationContract]
        RobNETOsobaSeznam RobCtiPodleUdaju2(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RobNETOsobaFiltr robNETOsobaFiltr);

        /// <summary>
        /// Zjištění osoby podle jejího AIFO
        /// </summary>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="jePozadovanOlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="aifo">Absolútní identifikátor fyzické osoby.</param>
        /// <param name="priznakVyuziti">Příznak využití AIFO/RAIFO pro daný AIS.</param>
        /// <returns>Vrací osobu na základě zadaného AIFO.</returns>
        [OperationContract]
        RobNetOsoba RobCtiAIFO2(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup, Guid aifo, enPriznakVyuziti priznakVyuziti);

        /// <summary>
        /// Čtení seznamu FO podle data notifikace
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="cinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="datumNotifikaceOd">Datum od, kdy se mají načítat data FO.</param>
        /// <param name="datumNotifikaceDo">Datum do, kdy se mají načítat data FO.</param>
        /// <returns>Vrací seznam osob podle data notifikace.</returns>
        [OperationContract]
        RobNETOsobaSeznam RobCtiSeznamZmen(PrihlasovaciToken prihlasovaciToken, string agenda, string cinnost, string duvodUcel, string kodAplikace, DateTime datumNotifikaceOd, DateTime? datumNotifikaceDo);

        /// <summary>
        /// Získání aktuálního data lokálního úložiště ROB-Net.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <returns>Vrací datum, kdy proběhl načtěným datem do lokálního úložiště</returns>
        [OperationContract]
        RuianDatum RobDejDatumAktualizaceLU(PrihlasovaciToken prihlasovaciToken);


        /// <summary>
        /// Čtení seznamu právnických osob podle údajů právnických osob.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="jePozadovanOnlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="ruianNetAdresaFiltr">Objekt pro filtrování stranovaného výstupu.</param>
        /// <param name="rosNETOsobaFiltr">Objekt právnické osoby pro filtrování stranovaného výstupu.</param>
        /// <param name="kodPravniForma">Kód právní formy.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <returns>Vrací seznam právnických osob.</returns>
        [OperationContract]
        RosNetOsobaSeznam RosCtiPodleUdaju2(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RosNETOsobaFiltr rosNETOsobaFiltr, int? kodPravniForma);

        /// <summary>
        /// Čtení podle identifikace PO na adrese - opakovaný výskyt
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="jePozadovanOnlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="ruianNetAdresaFiltr">Objekt pro filtrování stranovaného výstupu.</param>
        /// <param name="rosNETOsobaFiltr">Objekt právnické osoby pro filtrování stranovaného výstupu.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <returns>Vrací seznam právnických osob.</returns>
        [OperationContract]
        RosNetOsobaSeznam RosCtiPodleUdaju(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, RuianNetAdresaFiltr ruianNetAdresaFiltr, RosNETOsobaFiltr rosNETOsobaFiltr);

        /// <summary>
        /// Zjištění právnické osoby podle jejího IČO
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="jePozadovanOlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="ico">IČO právnické osoby.</param>
        /// <param name="priznakVyuziti">Příznak využití IČO pro daný AIS.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <returns>Vrací právnickou osobu na základě zadaného IČO.</returns>
        [OperationContract]
        RosNetOsoba RosCtiICO(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOlinePristup, int ico, enPriznakVyuziti priznakVyuziti);

        /// <summary>
        /// Čtení seznamu právnických osob podle identifikace adresy pobytu.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="jePozadovanOnlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="adresniMistoKod">Kód adresního místa.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="rosNETOsobaFiltr">Objekt právnické osoby pro filtrování stranovaného výstupu.</param>
        /// <returns>Vrací seznam právnických osob.</returns>
        [OperationContract]
        RosNetOsobaSeznam RosCtiPodleUdajuPOsAdresou(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool jePozadovanOnlinePristup, int adresniMistoKod, RosNETOsobaFiltr rosNETOsobaFiltr);


        /// <summary>
        /// Čtení seznamu právnických osob podle data notifikace.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="cinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="datumNotifikaceOd">Datum od, kdy se mají načítat data právnických osob.</param>
        /// <param name="datumNotifikaceDo">Datum do, kdy se mají načítat data právnických osob.</param>
        /// <returns>Vrací seznam právnických osob.</returns>
        [OperationContract]
        RosNetOsobaSeznam RosCtiSeznamZmen(PrihlasovaciToken prihlasovaciToken, string agenda, string cinnost, string duvodUcel, string kodAplikace, DateTime datumNotifikaceOd, DateTime? datumNotifikaceDo);

        /// <summary>
        /// Zjištění ulic podle jejich vyhledávácích údajů.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="jePozadovanOlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="ruianNetUliceFiltr">Objekt ulice pro filtrování stranovaného výstupu.</param>
        /// <returns>Seznam ulic podle vyhledávacích údajů.</returns>
        [OperationContract]
        RuianNetUliceSeznam RuianVyhledejPrvekUlice(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetUliceFiltr ruianNetUliceFiltr);

        /// <summary>
        /// Zjištění částí obcí podle jejich vyhledávácích údajů.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="jePozadovanOlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="ruianNetCastObceFiltr">Objekt části obce pro filtrování stranovaného výstupu.</param>
        /// <returns>Seznam částí obcí podle vyhledávacích údajů.</returns>
        [OperationContract]
        RuianNetCastObceSeznam RuianVyhledejPrvekCastObce(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetCastObceFiltr ruianNetCastObceFiltr);

        /// <summary>
        /// Zjištění obcí a měst podle jejich vyhledávácích údajů.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="jePozadovanOlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="ruianNetObecFiltr">Objekt obce pro filtrování stranovaného výstupu.</param>
        /// <returns>Seznam obcí podle vyhledávacích údajů.</returns>
        [OperationContract]
        RuianNetObecSeznam RuianVyhledejPrvekObec(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetObecFiltr ruianNetObecFiltr);

        /// <summary>
        /// Zjištění statutárních měst a městských obvodů statutárních měst podle jejich vyhledávácích údajů.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="jePozadovanOlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="ruianNetMOMCFiltr">Objekt statutárního města nebo jeho městského obvodu pro filtrování stranovaného výstupu.</param>
        /// <returns>Seznam statutárních měst a městských obvodů statutárních měst podle vyhledávacích údajů</returns>
        [OperationContract]
        RuianNetMOMCSeznam RuianVyhledejPrvekMOMC(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetMOMCFiltr ruianNetMOMCFiltr);

        /// <summary>
        /// Zjištění okresů podle jejich vyhledávácích údajů.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="jePozadovanOlinePristup">Příznak, zda je nebo není požadován on-line přístup k datům.</param>
        /// <param name="ruianNetOkresFiltr">Objekt okresu pro filtrování stranovaného výstupu.</param>
        /// <returns>Seznam okresů podle vyhledávacích údajů.</returns>
        [OperationContract]
        RuianNetOkresSeznam RuianVyhledejPrvekOkres(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, bool jePozadovanOlinePristup, RuianNetOkresFiltr ruianNetOkresFiltr);

        /// <summary>
        /// Přihlášení a získání AIDO_HASH pro AIFO
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="aifo">AIFO, které budeme přihlašovat.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <returns>Vrací výsledek přihlášení a informaci o aifo.</returns>
        [OperationContract]
        OrgPrihlasAifoResult OrgPrihlasAIFO(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, Guid aifo);

        /// <summary>
        /// Odhlášení AIFO
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="aifo">AIFO, kterým budeme odhlašovat.</param>
        /// <returns>Vrací výsledek odhlášení.</returns>
        [OperationContract]
        Status OrgOdhlasAIFO(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, Guid aifo);

        /// <summary>
        /// Vrací informace o službě
        /// </summary>
        /// <returns>Informace o službě</returns>
        [OperationContract]
        ServiceInfoStatus ServiceInfo();

        /// <summary>
        /// Čtení seznamu osob podle údajů osob.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="aiseoNETOsobaFiltr">Objekt osoby pro filtrování stranovaného výstupu.</param>
        /// <returns>Vrací seznam osob.</returns>
        [OperationContract]
        AiseoNetOsobaSeznam AiseoCtiPodleUdaju(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, AiseoNetOsobaFiltr aiseoNETOsobaFiltr);


        /// <summary>
        /// Zjištění osoby podle jejího AIFO.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="aifo">AIFO osoby.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <returns>Vrací osobu podle AIFO.</returns>
        [OperationContract]
        AiseoNetOsoba AiseoCtiAifo(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, Guid aifo);

        /// <summary>
        /// Přihlášení k informacím o FO a PO, pokud existují ještě další osoby související s těmito informacemi, ROB-Net vrací výjimku konfiguracnimParametrem.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="aifoList">Seznam AIFO.</param>
        [OperationContract(Name = "AisvPrihlasIdAifo")]
        Status AisvPrihlasId(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, Guid[] aifoList);

        /// <summary>
        /// Přihlášení k informacím o FO a PO, pokud existují ještě další osoby související s těmito informacemi, ROB-Net vrací výjimku konfiguracnimParametrem.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="aifoList">Seznam AIFO.</param>
        /// <param name="vyrazeneAifoList">Seznam AIFO, které nebylo možné přihlásit.</param>
        [OperationContract(Name = "AisvPrihlasIdAifoWithExcluded")]
        Status AisvPrihlasId(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, Guid[] aifoList, out Guid[] vyrazeneAifoList);

        /// <summary>
        /// Přihlášení k informacím o FO a PO, pokud existují ještě další osoby související s těmito informacemi, ROB-Net vrací výjimku konfiguracnimParametrem.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="icoList">Seznam ICO.</param>
        [OperationContract(Name = "AisvPrihlasIdIco")]
        Status AisvPrihlasId(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, int[] icoList);

        /// <summary>
        /// Odhlášení k informacím o FO a PO
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="aifoList">Seznam AIFO.</param>
        [OperationContract(Name = "AisvOdhlasIdAifo")]
        Status AisvOdhlasId(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, Guid[] aifoList);

        /// <summary>
        /// Odhlášení k informacím o FO a PO
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="cinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="aifoList">Seznam AIFO.</param>
        /// <param name="vyrazeneAifoList">Seznam AIFO, které bylo vyřazené.</param>
        [OperationContract(Name = "AisvOdhlasIdAifoWithExcluded")]
        Status AisvOdhlasId(PrihlasovaciToken prihlasovaciToken, string agenda, string cinnost, string duvodUcel, string kodAplikace, Guid[] aifoList, out Guid[] vyrazeneAifoList);

        /// <summary>
        /// Odhlášení k informacím o FO a PO
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="icoList">Seznam ICO.</param>
        [OperationContract(Name = "AisvOdhlasIdIco")]
        Status AisvOdhlasId(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, int[] icoList);

        /// <summary>
        /// Vyhledání, jaké seznam AIFO se kterými lze pracovat již neexistuje v ROB-Net, základním zdrojem pro tuto službu jsou všechna fyzické a právnické osoby s hodnotou nadřízeného jednoznačného identifikátoru osoby preferovaná. Ostatní osoby vrací chybu Data nebyla nalezena.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="ais">Část IdentifikaceAIS.</param>
        /// <param name="kodAgenda">Kód Agendy.</param>
        /// <param name="datumOd">Datum zániku AIFO od.</param>
        /// <param name="datumDo">Datum zániku AIFO do.</param>
        /// <returns>Vrací seznam Neplatných AIFO.</returns>
        [OperationContract]
        RobHistorickeAifoSeznam RobCtiSeznamNeplatneAifo(PrihlasovaciToken prihlasovaciToken, int ais, string kodAgenda, DateTime datumOd, DateTime? datumDo);

        /// <summary>
        /// Nastavení maximálního počtu AIFO v konfiguraci AISV. Tato metoda je zabezpečena proti nežádoucímu nastavení konfigurace, hodnoty nastaveny mohou pouze admin roboty ROB-Net nebo agendy 000.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací údaje</param>
        /// <param name="agenda">Zkratka OVM Agendy</param>
        /// <param name="agendovaCinnost">Zkratka OVM AgCi Agendové činnosti</param>
        /// <param name="duvodUcel">Účel použití poskytované informace nebo důvod použití poskytované informace.</param>
        /// <param name="kodAplikace">Identifikace aplikace volající službu.</param>
        /// <param name="nastavAisv">Nastavení počtu AIFO.</param>
        /// <param name="maxPocet">Maximální počet AIFO, které je možno skenovat.</param>
        [OperationContract(Name = "AisvNastavitKonfiguraci")]
        Status AisvNastavitKonfiguraci(PrihlasovaciToken prihlasovaciToken, string agenda, string agendovaCinnost, string duvodUcel, string kodAplikace, bool nastavAisv, int maxPocet);
    }


    /// <summary>
    /// Result states carried in Status. The members take the values 0 to 5 in declaration order,
    /// and ChybaObecna is fixed at -1. Inserting or reordering members shifts their numbers for
    /// anyone who stores or compares them. OK is 0, so a default or uninitialised enStav reads as
    /// OK rather than as an error.
    /// </summary>
    public enum enStav
    {
        [DataMember]
        OK,
        [DataMember]
        ChybaData,
        [DataMember]
        ChybaAutorizace,
        [DataMember]
        ChybaLogovani,
        [DataMember]
        ChybaAifo,
        [DataMember]
        ChybaVstupnichParametru,
        /// <summary>
        /// An explicit negative value keeps the general error outside the 0 to 5 range of the
        /// specific states. New specific states can be appended after ChybaVstupnichParametru
        /// without colliding with it.
        /// </summary>
        [DataMember]
        ChybaObecna = -1
    }
    /// <summary>
    /// Chooses how RuianCtiPrvekAdresniMisto formats the address. The values are implicitly 0 to 2
    /// in declaration order, so Polozkovy is the default when nothing is set.
    /// </summary>
    public enum enFormatAdresy
    {
        Polozkovy,
        Radkovy,
        /// <summary>
        /// Both requests both forms at once, one form itemised and one as lines.
        /// </summary>
        Oba
    }

    /// <summary>
    /// AIFO/RAIFO
    /// </summary>
    public enum enPriznakVyuziti
    {
        /// <summary>
        /// AIFO
        /// </summary>
        Vyuziti,
        /// <summary>
        /// RAIFO
        /// </summary>
        Poskytnuti
    }
}

using System.Collections.Generic;
using System.Runtime.Serialization;
using System.ServiceModel;

namespace Syvafen.IDM.Connector
{
    [ServiceContract(Namespace = "http://assecosolutions.eu/IDM")]
    public interface IAuthService
    {

        [OperationContract]
        bool ZjistiPouzitiLokalnihoUlozisteROB(int KodAis, Business.PrihlasovaciToken prihlasovaciToken);

        [OperationContract]
        bool ZjistiPouzitiLokalnihoUlozisteROS(int KodAis, Business.PrihlasovaciToken prihlasovaciToken);

        [OperationContract]
        bool ZjistiPouzitiLokalnihoUlozisteRUIAN(int KodAis, Business.PrihlasovaciToken prihlasovaciToken);

        [OperationContract]
        /// <summary>
        /// Metoda pro ověření Windows/AD uživatele.
        /// </summary>
        /// <param name="Domena">Doména AD anebo jaký jméno počítače.</param>
        /// <param name="DomenovyLogin">Login v dané doméně.</param>
        /// <param name="KodAis">
        /// Kód, podle kterého je AIS registrován v IDMovi.
        /// </param>
        /// <returns>Přihlašovací token nebo NULL. NULL značí chybu autentizace.</returns>
        Business.PrihlasovaciToken AutentizacePodleActiveDir(string Domena, string DomenovyLogin, int KodAis);

        [OperationContract]
        /// <summary>
        /// Metoda pro ověření přihláškou pomocí přihlašovacího jména a hesla.
        /// </summary>
        /// <param name="KodAis">
        /// Kód, podle kterého je AIS registrován v IDMovi.
        /// </param>
        /// <returns>Přihlašovací token nebo NULL. NULL značí chybu autentizace.</returns>
        Business.PrihlasovaciToken AutentizacePodleJmenaHesla(string PrihlasovaciJmeno, string PrihlasovaciHeslo, int KodAis);

        [OperationContract]
        /// <summary>
        /// Metoda pro autorizaci pomocí přihlášovacího tokenu.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací token.</param>
        /// <param name="registr">Seznam jmen všech registrů pro které probíhá autorizace.</param>
        /// <param name="typPristupu">Explicitní nebo implicitní přistupy v rámci agendy.</param>
        /// <param name="KodAplikace">Kód konkrétní aplikace v rámci agendy.</param>
        /// <param name="KodAgenda">Kód prohlížené agendy.
        /// Pokud je null, pak se jedná o globální oprávnění
        /// za všechny agendy registru.</param>
        /// <param name="KodCinnosti">Přistupovaná činnost v rámci agendy.</param>
        /// <param name="DuvodUcelPristupu">Důvod nebo účel přístupu.</param >
        /// <returns>Autorizační token nebo NULL. NULL značí chybu autorizace.</returns>
        Business.AutorizacniToken AutorizaceOpravneni(
            Syvafen.IDM.Business.PrihlasovaciToken prihlasovaciToken, Business.enRegistr registr, Business.enTypPristupu typPristupu,
            string KodAplikace, string KodAgenda, string KodCinnosti, string DuvodUcelPristupu);

        /// <summary>
        /// Zjištění, zda-li má daný uživatel oprávnění pro přístup do daného registru.
        /// </summary>
        /// <param name="domena">Doména.</param>
        /// <param name="domenovyLogin">Doménový login.</param>
        /// <param name="subsytem">Jméno subsystému.</param>
        /// <returns>TRUE - uživatel má oprávnění, jinak FALSE.</returns>
        [OperationContract]
        bool JeOpravnenProSubsystem(string domena, string domenovyLogin, string subsytem);

        /// <summary>
        /// Zjištění, zda-li má daný uživatel oprávnění pro přístup do daného registru.
        /// </summary>
        /// <param name="domena">Doména.</param>
        /// <param name="domenovyLogin">Doménový login.</param>
        /// <param name="subsytem">Jméno subsystému.</param>
        /// <param name="application">Jméno aplikace.</param>
        /// <returns>TRUE - uživatel má oprávnění, jinak FALSE.</returns>
        [OperationContract]
        bool JeOpravnenProAplikaci(string domena, string domenovyLogin, string subsytem, string application);

        /// <summary>
        /// Zjištění stavu služeb v rámci ISZR správcem registrů.
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlašovací token.</param>
        /// <param name="kodAgenda">Agenda.</param>
        /// <param name="kodCinnost">Činnost.</param>
        /// <returns>Stav služeb (dostupných i nedostupných).</returns>
        [OperationContract]
        ISZRStatus DejStavSluzebISZR(Business.PrihlasovaciToken prihlasovaciToken, string kodAgenda, string kodCinnost);

        /// <summary>
        /// Informace o komponentě.
        /// </summary>
        /// <returns>Informace o komponentě.</returns>
        [OperationContract]
        ServiceInfoStatus ServiceInfo();

        [OperationContract]
        List<Business.Fenix1UzivatelAplikaceRole> UzivatelAplikaceRole(int idUzivatel);

        [OperationContract]
        List<Business.Fenix1LoginUzivatel> SeznamUzivatelu();

        [OperationContract]
        List<Business.Fenix1AplikaceInfo> SeznamAplikaci();

        [OperationContract]
        List<Business.Fenix1RoleAplikace> SeznamRoliAplikace(int idAplikace);

        [OperationContract]
        bool ZapnoutAdAutentizaci(string domena);

        [OperationContract]
        int UzivatelZalozit(string login, string heslo, string popis, out Business.EnFenix1Chyba kodChyby);

        [OperationContract]
        bool UzivatelSmazat(int idUzivatel, out Business.EnFenix1Chyba kodChyby);

        [OperationContract]
        bool UzivatelPriraditAplikaci(int idUzivatel, int idAplikace, out Business.EnFenix1Chyba kodChyby);

        [OperationContract]
        bool UzivatelOdebratAplikaci(int idUzivatel, int idAplikace, out Business.EnFenix1Chyba kodChyby);

        [OperationContract]
        bool UzivatelPriraditAplikacniRoli(int idUzivatel, int idAplikace, int idRole, out Business.EnFenix1Chyba kodChyby);

        [OperationContract]
        bool UzivatelOdebratAplikacniRoli(int idUzivatel, int idAplikace, int idRole, out Business.EnFenix1Chyba kodChyby);
    }

    public enum enVysledekKodType : int
    {
        [DataMemberAttribute()]
        OK = 0,
        [DataMemberAttribute()]
        CHYBA = 1,
        [DataMemberAttribute()]
        VAROVANI = 2,
        [DataMemberAttribute()]
        NEDEFINOVANY = 3
    }
}

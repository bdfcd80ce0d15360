/*
 * Signs a scheduler's employee in by login name and password through one shared AuthService and
 * keeps the token in a static field, throwing ConfigException unless the sign-in succeeded.
 */
using System;
using Syvafen.IDM.Business;
using Syvafen.Core.Exceptions;

namespace Syvafen.IDM.Connector
{
    public static class AsynchronniFronta
    {
        private static PrihlasovaciToken _prihlasovaciToken;
        private static AuthService _authService = new AuthService();

        private static void prihlas(Scheduler scheduler, int kodAis)
        {
            // The AIS code sent here comes from scheduler.Ais, while the kodAis parameter only
            // appears in the error message.
            _prihlasovaciToken = _authService.AutentizacePodleJmenaHesla(scheduler.Zamestnanec.Login,
                scheduler.Zamestnanec.Heslo, scheduler.Ais.KodAis);

            if(_prihlasovaciToken.StavAutentizace != enStavAutentizace.UspesnePrihlaseni)
                throw new ConfigException(String.Format("Autentizace uživatele pro zpracování asynchronní fronty pro idAis = {0} skončila s výsledkem {1}", kodAis, _prihlasovaciToken.StavAutentizace));
        }
    }
}

/*
 * Provides two helpers for a missing licence: one shows a message box with one of five fixed Czech
 * texts, picked at random, and the other builds a LicenseException naming the application.
 */
namespace Fenix.SpisovaSluzba.Konektor.Classes {
    using System;
    using System.Windows;
    using ASOL.FenixAvaConnector.Contracts.Exceptions;
    public static class LicenseMessageGenerator {
        // Seznam dostupných zpráv
        private static readonly string[] Messages = new string[] {
            "Jak se říká: \"Čas jsou peníze!\" Proč tedy ztrácet čas, když můžete mít vše hotovo rychleji? \nPořiďte si licenci a nechte aplikaci pracovat za vás. Vaše budoucí já vám poděkuje! \n\nPřejděte do https://marketplace.example/ a hledejte aplikaci Integrátor eSSL.",
            "Nechte aplikaci dělat těžkou práci za vás! \nPořiďte si licenci a užijte si více volného času na to, co máte rádi. \n\nPřejděte do https://marketplace.example/ a hledejte aplikaci Integrátor eSSL.",
            "Bez licence je to jako jezdit na kole bez řetězu. \nPořiďte si ji a šlapejte vpřed bez námahy. \n\nPřejděte do https://marketplace.example/ a hledejte aplikaci Integrátor eSSL.",
            "Chcete být produktivní jako nikdy předtím? \nPořiďte si licenci a sledujte, jak se vaše úkoly plní samy. \n\nPřejděte do https://marketplace.example/ a hledejte aplikaci Integrátor eSSL.",
            "Ušetřete si nervy a čas. S licencí bude vaše práce hračka! \n\nPřejděte do https://marketplace.example/ a hledejte aplikaci Integrátor eSSL."
        };
       
        public static void ShowRandomMissingLicenseMessage() {
            // A new Random is seeded from the clock on each call, so two calls made very close
            // together can pick the same text.
            Random random = new Random();
            // Next(Messages.Length) returns a value from 0 to 4 for the five texts, so the index
            // is always valid.
            int index = random.Next(Messages.Length);
            // The WPF MessageBox blocks the calling thread until the user presses OK.
            MessageBox.Show(Messages[index], "Informace – chybí licence", MessageBoxButton.OK, MessageBoxImage.Information);
        }

        public static LicenseException GenerateMissingLicenseException(string applicationName = null) {
            // Only null falls back to IntegratoreSSL; an empty string is kept, so the message then
            // ends in a trailing space.
            return new LicenseException("Chybí licence pro aplikaci " + (applicationName ?? "IntegratoreSSL"));
        }
    }
}

using Infonova.InoIOTunnelPlugin;
using Microsoft.VisualBasic;
using System;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.EcrPosComInfoNova
{
    /// <summary>
    /// COM NFO
    /// </summary>
    [ComVisible(true),
    ComClass("DD08E64E-E9D3-482A-9193-ED13515F996A", "FB25065C-731F-42D1-9E83-CC9A40A07E8E", "276AC939-1BF8-47F1-994B-9FBB2A831385"),
    ComDefaultInterface(typeof(IEcrPosComCsob))]
    public class EcrPosComCsob : IEcrPosComCsob, IDisposable
    {

        // Reference na komunikacni tridu s platebnim terminalem.
        private ComCommunicatorCsob _comCommunicatorCsob;

        /// <summary>
        /// Struktura popisujici vysledek komunikace s platebnim terminalem
        /// </summary>
        [ComVisible(true)]
        public struct CardTransResult
        {
            /// <summary>
            /// Cislo autorizacniho kodu
            /// </summary>
            [MarshalAs(UnmanagedType.BStr)]
            public string AuthCode;

            /// <summary>
            /// Cislo davky
            /// </summary>
            [MarshalAs(UnmanagedType.BStr)]
            public string BatchId;

            /// <summary>
            /// Data expirace karty
            /// </summary>
            [MarshalAs(UnmanagedType.BStr)]
            public string CardExpirationInfo;

            /// <summary>
            /// Cislo karty
            /// </summary>
            [MarshalAs(UnmanagedType.BStr)]
            public string CardNumber;

            /// <summary>
            /// Popis typu karty
            /// </summary>
            [MarshalAs(UnmanagedType.BStr)]
            public string CardType;

            /// <summary>
            /// Castka cash&back cast platby
            /// </summary>
            [MarshalAs(UnmanagedType.R8)]
            public double CashBackAmount;

            /// <summary>
            /// Kod meny platby
            /// </summary>
            [MarshalAs(UnmanagedType.BStr)]
            public string Currency;

            /// <summary>
            /// Kod a popis chyby
            /// </summary>
            [MarshalAs(UnmanagedType.BStr)]
            public string RefuseReason;

            /// <summary>
            /// Navratova zprava od platebniho terminalu.
            /// </summary>
            [MarshalAs(UnmanagedType.BStr)]
            public string ResponseMessage;

            /// <summary>
            /// Kod vysledku transakce
            /// </summary>
            [MarshalAs(UnmanagedType.I4)]
            public CardTransResultCode ResultCode;

            /// <summary>
            /// Priznak, zda je nebo neni potrebne provest vypln v oboru pokladniho zarizeni po transakci vlastnim postupem
            /// </summary>
            [MarshalAs(UnmanagedType.Bool)]
            public bool SettlementRequiered;

            /// <summary>
            /// Priznak, zda je/nen ipotrebne overit podpis
            /// </summary>
            [MarshalAs(UnmanagedType.Bool)]
            public bool SignatureCheckRequiered;

            /// <summary>
            /// Cislo audit logu
            /// </summary>
            [MarshalAs(UnmanagedType.BStr)]
            public string SystemTraceNo;

            /// <summary>
            /// Cislo terminalu
            /// </summary>
            [MarshalAs(UnmanagedType.BStr)]
            public string TerminalId;

            /// <summary>
            /// Token karty
            /// </summary>
            [MarshalAs(UnmanagedType.BStr)]
            public string Token;

            /// <summary>
            /// Castka transakce
            /// </summary>
            [MarshalAs(UnmanagedType.R8)]
            public double TransactionAmount;

            /// <summary>
            /// Datum a cas transakce
            /// </summary>
            [MarshalAs(UnmanagedType.BStr)]
            public string TransactionDateAndTime;

            /// <summary>
            /// Vyctove oznaceni typu transakce
            /// </summary>
            [MarshalAs(UnmanagedType.I4)]
            public CardTransType TransactionType;

            /// <summary>
            /// Variable symbol certifikovane transakce.
            /// </summary>
            [MarshalAs(UnmanagedType.BStr)]
            public string VariableSymbol;

            /// <summary>
            /// Nativni navratove kody od terminalu
            /// </summary>
            [MarshalAs(UnmanagedType.U2)]
            public short OriginalCsobResponseCode;
        }

        /// <summary>
        /// Vyctovy typ popisujici zpusob, jakym byl konec platebni transakce
        /// </summary>
        [ComVisible(true)]
        public enum CardTransResultCode
        {

            /// <summary>
            /// Transakce probehla v poradku
            /// </summary>
            OK = 0,

            /// <summary>
            /// Transakce byla odmitnuta, slo o administrativni ukonceni
            /// </summary>
            Refused = 1,

            /// <summary>
            /// Transakce nedoprobehla, napr. byla zruesena obsluhou
            /// </summary>
            NonProceeded = 2,

            /// <summary>
            /// Nastala chyba v T1 transakcnich datech, napr. v cisle karty
            /// </summary>
            WrongData = 3,

            /// <summary>
            /// Nepodarilo se pripojit k pokladnimu zarizeni
            /// </summary>
            PosNotConnected = 10

        }

        /// <summary>
        /// Vyctovy typ popisujici o jakou transakci na platebnim terminalu slo
        /// </summary>
        [ComVisible(true)]
        public enum CardTransType
        {

            /// <summary>
            /// Platba zbozi kartou
            /// </summary>
            Payment = 1,
            
            /// <summary>
            /// Cash&Carry, nevite jo se zbozim
            /// </summary>
            CashBack = 2,
            
            /// <summary>
            /// Predautorisace karty
            /// </summary>
            Preauthorisation = 3,
            
            /// <summary>
            /// Offline platba zbozi kartou
            /// </summary>
            Offline = 4,

            /// <summary>
            /// Vraceni platby na kartu
            /// </summary>
            Refund = 5,

            /// <summary>
            /// Transakce quasi cash
            /// </summary>
            QuasiCash = 6,

            /// <summary>
            /// Transakce storna
            /// </summary>
            Cancellation = 11,


        }

        /// <summary>
        /// Enum reprezentujici kody chyb ktere muze pri platbe vratit platebni terminal
        /// </summary>
        private enum ResponseErrorCodes : short
        {
            // Common Error Code
            /// <summary>
            /// Obecné zamítnutí, RC, SPORD
            /// </summary>
            GeneralProcessingError = 50,     // Obecné zamítnutí, RC, SPORD

            // Server Error Code
            /// <summary>
            /// Chyba spojení
            /// </summary>
            ServerNotConnected = 51,     // Chyba spojení
            /// <summary>
            /// Překročen počet pokusů při zadání PIN
            /// </summary>
            NumberOfPinTriesExceeded = 52,     // Překročen počet pokusů při zadání PIN
            /// <summary>
            /// Připojeno – chyba požadavku
            /// </summary>
            ServerConnectedButRequestError = 53,     // Připojeno – chyba požadavku
            /// <summary>
            /// Transakce zrušena čipem - první rozhodnutí
            /// </summary>
            TransactionDeniedByEMVChipBeforeAuthorisation = 55,     // Transakce zrušena čipem - první rozhodnutí
            /// <summary>
            /// Transakce zrušena čipem - druhé rozhodnutí
            /// </summary>
            TransactionDeniedByEMVChipAfterAuthorisation = 56,     // Transakce zrušena čipem - druhé rozhodnutí
            /// <summary>
            /// Zrušeno obchodníkem
            /// </summary>
            MerchantCancellation = 60,     // Zrušeno obchodníkem
            /// <summary>
            /// Zrušeno zákazníkem
            /// </summary>
            CustomerCancellation = 61,     // Zrušeno zákazníkem
            /// <summary>
            /// Zákazník nepotvrdil částku
            /// </summary>
            CustomerDeclinesAmount = 62,     // Zákazník nepotvrdil částku
            /// <summary>
            /// Zrušeno pro Timeout
            /// </summary>
            TimeoutCancellation = 63,     // Zrušeno pro Timeout
            /// <summary>
            /// Neúspěšný reversal
            /// </summary>
            ReversalUnsuccessful = 70,     // Neúspěšný reversal
            /// <summary>
            /// Nepovolená/nepodporovaná transakce
            /// </summary>
            TransactionNotSupportedOrAllowed = 100,    // Nepovolená/nepodporovaná transakce
            /// <summary>
            /// Neplatná karta
            /// </summary>
            InvalidCard = 101,    // Neplatná karta
            /// <summary>
            /// Karta je po expiraci
            /// </summary>
            ExpiredCard = 102,    // Karta je po expiraci
            /// <summary>
            /// Chyba formátu dat
            /// </summary>
            ErrorInMessageFormat = 103,    // Chyba formátu dat
            /// <summary>
            /// Chyba CVC
            /// </summary>
            CVCError = 104,    // Chyba CVC

            // Merchant Error CodeMerchError 
            /// <summary>
            /// Přerušeno uživatelem
            /// </summary>
            MerchError_UserCancellation = -1,    // Přerušeno uživatelem
            /// <summary>
            /// Nelze provést
            /// </summary>
            MerchError_CannotDoIt = -2,    // Nelze provést
            /// <summary>
            /// Nejsou definovány parametry karty
            /// </summary>
            MerchError_CardParamsNotDefined = -3,    // Nejsou definovány parametry karty
            /// <summary>
            /// Chybné parametry karty
            /// </summary>
            MerchError_CardParamsError = -4,    // Chybné parametry karty
            /// <summary>
            /// Obecná chyba tabulky
            /// </summary>
            MerchError_Table = -5,    // Obecná chyba tabulky
            /// <summary>
            /// Nelze se dovolat
            /// </summary>
            MerchError_CannotDial = -6,    // Nelze se dovolat
            /// <summary>
            /// Neznámý typ karty
            /// </summary>
            MerchError_UnknownCard = -7,    // Neznámý typ karty
            /// <summary>
            /// Chybné oprávnění
            /// </summary>
            MerchError_NotPrivileged = -8,    // Chybné oprávnění
            /// <summary>
            /// Chyba karty
            /// </summary>
            MerchError_NotValid = -9,    // Chyba karty
            /// <summary>
            /// Karta je po expiraci
            /// </summary>
            MerchError_CardExpired = -10,    // Karta je po expiraci
            /// <summary>
            /// Dosud neplatná karta
            /// </summary>
            MerchError_CardTooYoung = -11,    // Dosud neplatná karta
            /// <summary>
            /// Příliš malý obnos -> použít cash
            /// </summary>
            MerchError_TooLittle = -12,    // Příliš malý obnos -> použít cash
            /// <summary>
            /// Příliš velký obnos
            /// </summary>
            MerchError_TooBig = -13,    // Příliš velký obnos
            /// <summary>
            /// Dvě operace se stejnou kartou po sobě
            /// </summary>
            MerchError_SamePAN = -14,    // Dvě operace se stejnou kartou po sobě
            /// <summary>
            /// Chyba servisního kódu
            /// </summary>
            MerchError_Service = -15,    // Chyba servisního kódu
            /// <summary>
            /// Chyba PinPad
            /// </summary>
            MerchError_PinPad = -16,    // Chyba PinPad
            /// <summary>
            /// Chyba transportního klíče
            /// </summary>
            MerchError_TransKey = -17,    // Chyba transportního klíče
            /// <summary>
            /// Vypršený timeout
            /// </summary>
            MerchError_Timeout = -18,    // Vypršený timeout
            /// <summary>
            /// Chyba autorizace
            /// </summary>
            MerchError_AuthorisationError = -19,    // Chyba autorizace
            /// <summary>
            /// Nedostatek místa na vytvoření transakce
            /// </summary>
            MerchError_Full = -20,    // Nedostatek místa na vytvoření transakce
            /// <summary>
            /// Interní, blíže nespecifikovaná chyba
            /// </summary>
            MerchError_InternalError = -21,    // Interní, blíže nespecifikovaná chyba
            /// <summary>
            /// Chyba v datech
            /// </summary>
            MerchError_MasterDataError = -22,    // Chyba v datech
            /// <summary>
            /// Chybný podpis
            /// </summary>
            MerchError_Sign = -23,    // Chybný podpis
            /// <summary>
            /// EMV karta a nepodporované zpětné volání
            /// </summary>
            MerchError_EMV = -24,    // EMV karta a nepodporované zpětné volání
            /// <summary>
            /// EMV karta odmítnuta, po online na 2. příkazu GENERATE AC
            /// </summary>
            MerchError_ARPC = -25,    // EMV karta odmítnuta, po online na 2. příkazu GENERATE AC
            /// <summary>
            /// EMV karta zablokována
            /// </summary>
            MerchError_Blocked = -29,    // EMV karta zablokována
            /// <summary>
            /// Rozdělená platba - uplatnění okamžité slevy
            /// </summary>
            SpecialSplit = -99  // Rozdělená platba - uplatnění okamžité slevy
        }

        /// <summary>
        /// Both results are kept in fields rather than locals, so the catch blocks can rebuild a
        /// result from whatever the last call stored. Each operation clears the stored origin first.
        /// </summary>
        private CardTransResult _tranResultCsob;
        /// <summary>
        /// This field is null until the first successful call to the plugin, and each operation clears
        /// it before calling. The transformation returns an empty result when it is null.
        /// </summary>
        private CardTransactionResult _tranResultOrigin;

        /// <summary>
        /// Prazdny konstruktor tridy
        /// </summary>
        public EcrPosComCsob()
        {
        }

        /// <summary>
        /// Inicializuji nastaveni parametru potrebne ke komunikaci s terminalem pres sdileny COM port.
        /// <remarks>
        /// Sdileny COM port je vytvoren pro komunikaci s COM Centrem
        /// </remarks>
        /// </summary>
        /// <param name="comAddress">Adresa COM portu, na kterem je pripojen platebni terminal</param>
        public void SetPosParams1(string comAddress)
        {
            // Dropping the reference and then forcing a collection plus WaitForPendingFinalizers
            // makes the old communicator's finalizer close its port handles before the new
            // instance opens the same port. If this order is reversed or removed, the new instance
            // may find the port still held.
            _comCommunicatorCsob = null;
            GC.Collect();
            GC.WaitForPendingFinalizers();
            // The communicator is rebuilt on every SetPosParams call. Because each operation
            // disposes it in its finally block, a SetPosParams call is needed before every
            // operation.
            _comCommunicatorCsob = new ComCommunicatorCsob(comAddress);
        }

        /// <summary>
        /// Inicializuji nastaveni parametru potrebne ke komunikaci s terminalem pres sdileny COM port.
        /// <remarks>
        /// Sdileny COM port je vytvoren pro komunikaci s COM Centrem
        /// </remarks>
        /// </summary>
        /// <param name="comAddress">Adresa COM portu, na kterem je pripojen platebni terminal</param>
        /// <param name="logging">Vypina/Zapina logovani nasti jednotlivych COM portu. Logovani je zde povoleno/zakazano globalne pro vsechny COM porty</param>
        /// <param name="logPath">Adresar pro ukladani logu komunikace s platebnim terminalem, pokud je logovani povoleno</param>
        /// <param name="logPeriod">Perioda zmeny logovacich souboru. Jeden den, jeden ukoncovaci pracovni den nebo jedna kalendarni hodina</param>
        public void SetPosParams2(string comAddress, int logging, string logPath, int logPeriod)
        {
            // This uses the same drop, collect and wait sequence as SetPosParams1, so the previous
            // port handles are released before reopening.
            _comCommunicatorCsob = null;
            GC.Collect();
            GC.WaitForPendingFinalizers();
            // The integer arguments are cast directly to the plugin enums with no range check, so
            // an undefined integer passes through as an undefined enum value.
            _comCommunicatorCsob = new ComCommunicatorCsob(comAddress, (Logging)logging, logPath, (LoggingPeriod)logPeriod);
        }

        /// <summary>
        /// Inicializuji nastaveni parametru potrebne ke komunikaci s terminalem pres sdileny COM port.
        /// <remarks>
        /// Sdileny COM port je vytvoren pro komunikaci s COM Centrem
        /// </remarks>
        /// </summary>
        /// <param name="comAddress">Adresa COM portu, na kterem je pripojen platebni terminal</param>
        /// <param name="logging">Vypina/Zapina logovani nasti jednotlivych COM portu. Logovani je zde povoleno/zakazano globalne pro vsechny COM porty</param>
        /// <param name="logPath">Adresar pro ukladani logu komunikace s platebnim terminalem, pokud je logovani povoleno</param>
        /// <param name="logPeriod">Perioda zmeny logovacich souboru. Jeden den, jeden ukoncovaci pracovni den nebo jedna kalendarni hodina</param>
        /// <param name="currencyCode">Kod meny jaka se ma nastavit na terminalu.</param>
        /// <param name="ecrId">ID pokladny, ktera bude komunikovat s platebnim terminalem</param>
        public void SetPosParams3(string comAddress, int logging, string logPath, int logPeriod, string currencyCode, string ecrId)
        {
            // This uses the same drop, collect and wait sequence as SetPosParams1, so the previous
            // port handles are released before reopening.
            _comCommunicatorCsob = null;
            GC.Collect();
            GC.WaitForPendingFinalizers();
            _comCommunicatorCsob = new ComCommunicatorCsob(comAddress, (Logging)logging, logPath, (LoggingPeriod)logPeriod, currencyCode, ecrId);
        }

        /// <summary>
        /// Kontrola stavu platebniho terminalu
        /// </summary>
        public void CheckTerminalReady()
        {

            // Unlike the transaction methods, this one rethrows instead of returning a result, and
            // it does not dispose the communicator, so it can run before an operation.
            try
            {
                _comCommunicatorCsob.CheckTerminalReady();
            }
            catch (ArgumentNullException ex)
            {
                // The message is widened with the full ToString text so a COM caller that sees
                // only the message still gets the stack trace. The ArgumentNullException is
                // rethrown as its base type, and only the original inner exception is kept.
                throw new ArgumentException(ex.Message + Environment.NewLine + ex.ToString(), ex.InnerException);
            }
            catch (ArgumentException ex)
            {
                // Data.ToString returns the type name of the dictionary, not its entries.
                throw new ArgumentException(ex.Message + Environment.NewLine + ex.Data.ToString() + Environment.NewLine + ex.ToString(), ex.InnerException);
            }
            catch (InoIOTimeOutException ex)
            {
                // The exception type is kept so callers can still tell a timeout apart from other
                // failures.
                throw new InoIOTimeOutException(ex.Message + Environment.NewLine + ex.ToString(), ex.InnerException);
            }
            catch (Exception ex)
            {
                // This branch fires if _comCommunicatorCsob is null because no SetPosParams call
                // was made; the NullReferenceException is wrapped as a plain Exception.
                throw new Exception(ex.Message + Environment.NewLine + ex.ToString(), ex.InnerException);
            }
        }

        /// <summary>
        /// Provede platbu kartou
        /// </summary>
        /// <param name="amount">castka platby</param>
        /// <param name="referenceNo">variabilni symbol. jen pokud je systém oznacen jako "certifikovany", jine nastaveni se ignoruje</param>
        /// <returns>struktura popisujici vysledek platby za zbozi kartou</returns>
        public CardTransResult DoPayment(double amount, string referenceNo)
        {

            // Every path returns a result instead of throwing; failures are reported through
            // ResultCode and ResponseMessage.
            try
            {

                _tranResultOrigin = null;

                // The COM-facing double is converted to decimal for the plugin. A value outside
                // the decimal range, or NaN, throws here and lands in the generic catch.
                _tranResultOrigin = _comCommunicatorCsob.DoPayment((decimal)amount, referenceNo);

                _tranResultCsob = tranformaceTranResult(_tranResultOrigin, amount, CardTransactionType.Payment, referenceNo);

                return _tranResultCsob;

            }
            catch (InoIOTimeOutException ex)
            {

                // The result is rebuilt from _tranResultOrigin, which is null if the call threw
                // before assigning.
                _tranResultCsob = tranformaceTranResult(_tranResultOrigin, amount, CardTransactionType.Payment, referenceNo);

                // A failure that would otherwise look like success is reported as PosNotConnected.
                // A non-OK code from the terminal is left as it is.
                if (_tranResultCsob.ResultCode == CardTransResultCode.OK)
                    _tranResultCsob.ResultCode = CardTransResultCode.PosNotConnected;

                // The text is appended with no separator after any existing terminal message. If
                // ResponseMessage is null, the concatenation treats it as empty.
                _tranResultCsob.ResponseMessage += "Error InoIOTimeOutException DoPayment " + ex.Message;

                return _tranResultCsob;

            }
            catch (Exception ex)
            {

                _tranResultCsob = tranformaceTranResult(_tranResultOrigin, amount, CardTransactionType.Payment, referenceNo);

                if (_tranResultCsob.ResultCode == CardTransResultCode.OK)
                    _tranResultCsob.ResultCode = CardTransResultCode.PosNotConnected;

                _tranResultCsob.ResponseMessage += "Error DoPayment " + ex.Message;

                return _tranResultCsob;
            }
            finally
            {

                // This runs on every path, including the early returns, so a communicator is used
                // for exactly one operation and a new SetPosParams call is required before the
                // next.
                _comCommunicatorCsob?.Dispose();

            }

        }

        /// <summary>
        /// Provede storno platby kartou
        /// </summary>
        /// <param name="amount">castka platby kladne cislo</param>
        /// <param name="authCode">authorizacni kod transakce oznacovane jako payment pro stornovani</param>
        /// <returns>struktura popisujici vysledek storna platby kartou</returns>
        public CardTransResult DoCancellation(double amount, string authCode)
        {

            // This follows the same pattern as DoPayment: no exceptions escape, the result is
            // rebuilt from the last stored origin, and the communicator is disposed at the end.
            try
            {

                _tranResultOrigin = null;

                _tranResultOrigin = _comCommunicatorCsob.DoCancellation((decimal)amount, authCode);

                // An empty reference is passed, so the variable symbol is never filled in from
                // input for a cancellation.
                _tranResultCsob = tranformaceTranResult(_tranResultOrigin, amount, CardTransactionType.Cancellation, String.Empty);

                return _tranResultCsob;

            }
            catch (InoIOTimeOutException ex)
            {

                _tranResultCsob = tranformaceTranResult(_tranResultOrigin, amount, CardTransactionType.Cancellation, String.Empty);

                if (_tranResultCsob.ResultCode == CardTransResultCode.OK)
                    _tranResultCsob.ResultCode = CardTransResultCode.PosNotConnected;

                _tranResultCsob.ResponseMessage += "Error InoIOTimeOutException DoCancellation " + ex.Message;

                return _tranResultCsob;

            }
            catch (Exception ex)
            {

                _tranResultCsob = tranformaceTranResult(_tranResultOrigin, amount, CardTransactionType.Cancellation, String.Empty);

                if (_tranResultCsob.ResultCode == CardTransResultCode.OK)
                    _tranResultCsob.ResultCode = CardTransResultCode.PosNotConnected;

                _tranResultCsob.ResponseMessage += "Error DoCancellation " + ex.Message;

                return _tranResultCsob;
            }
            finally
            {

                _comCommunicatorCsob?.Dispose();

            }

        }

        /// <summary>
        /// Provede vraceni platby kartou
        /// </summary>
        /// <param name="amount">castka vracena platby</param>
        /// <returns>struktura popisujici vysledek platby za zbozi kartou</returns>
        public CardTransResult DoRefund(double amount)
        {

            // This follows the same pattern as DoPayment. No reference or auth code is passed, so
            // the result relies on the terminal for those fields.
            try
            {

                _tranResultOrigin = null;

                _tranResultOrigin = _comCommunicatorCsob.DoRefund((decimal)amount);

                _tranResultCsob = tranformaceTranResult(_tranResultOrigin, amount, CardTransactionType.Refund, String.Empty);

                return _tranResultCsob;

            }
            catch (InoIOTimeOutException ex)
            {

                _tranResultCsob = tranformaceTranResult(_tranResultOrigin, amount, CardTransactionType.Refund, String.Empty);

                if (_tranResultCsob.ResultCode == CardTransResultCode.OK)
                    _tranResultCsob.ResultCode = CardTransResultCode.PosNotConnected;

                _tranResultCsob.ResponseMessage += "Error InoIOTimeOutException DoRefund " + ex.Message;

                return _tranResultCsob;

            }
            catch (Exception ex)
            {

                _tranResultCsob = tranformaceTranResult(_tranResultOrigin, amount, CardTransactionType.Refund, String.Empty);

                if (_tranResultCsob.ResultCode == CardTransResultCode.OK)
                    _tranResultCsob.ResultCode = CardTransResultCode.PosNotConnected;

                _tranResultCsob.ResponseMessage += "Error DoRefund " + ex.Message;

                return _tranResultCsob;

            }
            finally
            {

                _comCommunicatorCsob?.Dispose();

            }

        }

        /// <summary>
        /// This throws if no SetPosParams call was ever made. After any operation it disposes an
        /// instance that was already disposed in that operation's finally block.
        /// </summary>
        public void Dispose()
        {
            _comCommunicatorCsob.Dispose();
        }

        /// <summary>
        /// Provadi se outcheck platby - vypisuje se sestava
        /// </summary>
        /// <returns>Struktura popisujici vysledek outcheck transakce </returns>
        public CardTransResult DoTotal()
        {

            // A total carries no amount and no type, so the transformation leaves the terminal's
            // values untouched apart from the rebuilt fields.
            try
            {

                _tranResultOrigin = null;

                _tranResultOrigin = _comCommunicatorCsob.DoTotal();

                // Passing null for the amount and type keeps the zero-value fallbacks from
                // replacing anything.
                _tranResultCsob = tranformaceTranResult(_tranResultOrigin, null, null, String.Empty);

                return _tranResultCsob;

            }
            catch (InoIOTimeOutException ex)
            {

                _tranResultCsob = tranformaceTranResult(_tranResultOrigin, null, null, String.Empty);

                if (_tranResultCsob.ResultCode == CardTransResultCode.OK)
                    _tranResultCsob.ResultCode = CardTransResultCode.PosNotConnected;

                _tranResultCsob.ResponseMessage += "Error InoIOTimeOutException DoTotal " + ex.Message;

                return _tranResultCsob;

            }
            catch (Exception ex)
            {

                _tranResultCsob = tranformaceTranResult(_tranResultOrigin, null, null, String.Empty);

                if (_tranResultCsob.ResultCode == CardTransResultCode.OK)
                    _tranResultCsob.ResultCode = CardTransResultCode.PosNotConnected;

                _tranResultCsob.ResponseMessage += "Error DoTotal " + ex.Message;

                return _tranResultCsob;

            }
            finally
            {

                _comCommunicatorCsob?.Dispose();

            }

        }


        /// <summary>
        /// Da se lokalizovat popis chyby
        /// </summary>
        /// <param name="refuseReason"></param>
        /// <returns></returns>
        public string GetCzechRefuseReason(string refuseReason)
        {

            // Matching is exact and case-sensitive on the string. Several case labels have a
            // leading or trailing space, or are spelled differently from the enum names, so the
            // matching enum name falls through to the default. For example, "ReversalUnsuccessful"
            // returns the unknown text.
            switch (refuseReason)
            {
                // MAC error
                case "GeneralProcessingError":
                    return "Obecné zamítnutí";

                // Server Error
                case "ServerNotConnected":
                    return "Chyba spojení";

                // Server Error 
                case "NumberOfPinTriesExceeded":
                    return "Překročen počet pokusů při zadání PIN";

                // Server Error
                case "ServerConnectedButRequestError":
                    return "Připojeno – chyba požadavku";

                // Server Error
                case "TransactionDeniedByEMVChipBeforeAuthorisation":
                    return "Transakce zrušena čipem - první rozhodnutí";

                // Server Error
                case "TransactionDeniedByEMVChipAfterAuthorisation":
                    return "Transakce zrušena čipem - druhé rozhodnutí";

                // Server Error
                case "MerchantCancellation":
                    return "Zrušeno obchodníkem";

                // Server Error
                case "CustomerCancellation":
                    return "Zrušeno zákazníkem";

                // Server Error  
                case "CustomerDeclinesAmount":
                    return "Zákazník nepotvrdil částku";

                // Server Error
                case "TimeoutCancellation":
                    return "Zrušeno pro Timeout";

                // Server Error
                case " ReversalUnsuccessful":
                    return "Neúspěšný reversal";

                // Server Error
                case "TransactionNotSupportedOrAllowed":
                    return "Nepovolená/nepodporovaná transakce";

                // Server Error
                case "InvalidCard":
                    return "Neplatná karta";

                // Server Error
                case "ExpiredCard":
                    return "Karta je po expiraci";

                // Server Error
                case "ErrorInMessageFormat":
                    return "Chyba formátu dat";

                // Server Error
                case "CVCError":
                    return "Chyba CVC";

                // Pokladna - platba kartou; CISLO 1 
                case "MerchError_UserCancellation":
                    return "Přerušeno uživatelem";

                // Pokladna - platba kartou; CISLO 2 
                case " MerchError_CannotDoIt":
                    return "Nelze provést";

                // Pokladna - platba kartou; CISLO 3 
                case "MerchError_CardParamsNotDefined":
                    return "Nejsou definovány parametry karty";

                // Pokladna - platba kartou; CISLO 4 
                case "MerchError_CardParamsError":
                    return "Chybné parametry karty";

                // Pokladna - platba kartou; CISLO 5 
                case "MerchError_Table":
                    return "Obecná chyba tabulky";

                // Pokladna - platba kartou; CISLO 6 
                case "MerchError_CannotDial":
                    return "Nelze se dovolat";

                // Pokladna - platba kartou; CISLO 7 
                case "MerchError_UnknownCard":
                    return "Neznámý typ karty";

                // Pokladna - platba kartou; CISLO 8 
                case "MerchError_NotPrivileged":
                    return "Chybné oprávnění";

                // Pokladna - platba kartou; CISLO 9 
                case "MerchError_NotValid":
                    return "Chyba karty";

                // Pokladna - platba kartou; CISLO 10 
                case "MerchError_CardExpired":
                    return "Karta je po expiraci";

                // Pokladna - platba kartou; CISLO 11 
                case "MerchError_CardTooYoung":
                    return "Dosud neplatná karta";

                // Pokladna - platba kartou; CISLO 12 
                case " MerchError_TooLittle":
                    return "Příliš malý obnos -> použít cash";

                // Pokladna - platba kartou; CISLO 13 
                case "MerchError_TooBig":
                    return "Příliš velký obnos";

                // Pokladna - platba kartou; CISLO 14 
                case "MerchError_SamePAN":
                    return "Dvě operace se stejnou kartou po sobě";

                // Pokladna - platba kartou; CISLO 15 
                case "MerchError_Service":
                    return "Chyba servisního kódu";

                // Pokladna - platba kartou; CISLO 16 
                case "MerchError_PinPad":
                    return "Chyba PinPad";

                // Pokladna - platba kartou; CISLO 17 
                case "MerchError_TransKey":
                    return "Chyba transportního klíče";

                // Pokladna - platba kartou; CISLO 18 
                case "MerchError_Timeout":
                    return "Vypršený timeout";

                // Pokladna - platba kartou; CISLO 19 
                case "MerchError_AuthorisationError ":
                    return "Chyba autorizace";

                // Pokladna - platba kartou; CISLO 20 
                case "MerchError_Full":
                    return "Nedostatek místa na vytvoření transakce";

                // Pokladna - platba kartou; CISLO 21 
                case "MerchError_InternalError":
                    return "Interní, blíže nespecifikovaná chyba";

                // Pokladna - platba kartou; CISLO 22 
                case "MerchError_MasterDataError":
                    return "Chyba v datech";

                // Pokladna - platba kartou; CISLO 23 
                case "MerchError_Sign":
                    return "Chybný podpis";

                // Pokladna - platba kartou; CISLO 24 
                case " MerchError_EM":
                    return "EMV karta a nepodporované zpětné volání";

                // Pokladna - platba kartou; CISLO 25 
                case " MerchError_ARPC":
                    return "EMV karta odmítnuta, po online na 2. příkazu GENERATE AC";

                // Pokladna - platba kartou; CISLO 29 
                case "MerchError_Blocked":
                    return "EMV karta zablokována";


                // Pokladna - platba kartou; CISLO 901 
                case "SpecialSplit":
                    return "Rozdělená platba - uplatnění okamžité slevy";


                // Null and any unmatched string both end up here.
                default:
                    return "Neznámý důvod chyby";
            }

        }








        /// <summary>
        /// Prevadi vysledek transakce z pluginu InfoNova na vlastni proventi strukturu
        /// </summary>
        /// <param name="tranResultOrigin"></param>
        private CardTransResult tranformaceTranResult(CardTransactionResult tranResultOrigin, double? amountInput, CardTransactionType? transactionTypeInput, string referenceNoInput)
        {

            // A null tranResultOrigin, which can happen in a catch block when the call failed
            // before returning, yields an empty result.
            if (tranResultOrigin == null)
            {
                return new CardTransResult();
            }

            var tranResultCsob = new CardTransResult
            {
                AuthCode = tranResultOrigin.AuthCode,
                BatchId = tranResultOrigin.BatchId,
                CardExpirationInfo = tranResultOrigin.CardExpirationInfo,
                CardNumber = tranResultOrigin.CardNumber,
                CardType = tranResultOrigin.CardType,
                CashBackAmount = (double)tranResultOrigin.CashBackAmount,
                Currency = tranResultOrigin.Currency,
                ResponseMessage = tranResultOrigin.ResponseMessage,
                RefuseReason = tranResultOrigin.RefuseReason,
                ResultCode = (CardTransResultCode)tranResultOrigin.ResultCode,
            };

            // The nullable flags are copied only when set; otherwise they keep the default value
            // false.
            if (tranResultOrigin.SettlementRequiered != null)
            {
                tranResultCsob.SettlementRequiered = (bool)tranResultOrigin.SettlementRequiered;
            }

            if (tranResultOrigin.SignatureCheckRequiered != null)
            {
                tranResultCsob.SignatureCheckRequiered = (bool)tranResultOrigin.SignatureCheckRequiered;
            }

            tranResultCsob.SystemTraceNo = tranResultOrigin.SystemTraceNo;
            tranResultCsob.TerminalId = tranResultOrigin.TerminalId;
            tranResultCsob.Token = tranResultOrigin.Token;
            // The decimal is narrowed to double, which can lose precision for amounts with many
            // significant digits.
            tranResultCsob.TransactionAmount = (double)tranResultOrigin.TransactionAmount;

            // A zero amount from the terminal is treated as "not reported" and replaced by the
            // requested amount. For example, a payment of 150.5 with no amount in the response
            // returns 150.5.
            if (tranResultCsob.TransactionAmount == 0 && amountInput != null)
            {
                tranResultCsob.TransactionAmount = (double)amountInput;
            }


            // The date is rendered through ToString with the current culture, so the format
            // follows the host's regional settings.
            tranResultCsob.TransactionDateAndTime = tranResultOrigin.TransactionDateAndTime.ToString();
            // The numeric values are cast straight across, so a plugin type with no matching
            // CardTransType member stays as an undefined number.
            tranResultCsob.TransactionType = (CardTransType)tranResultOrigin.TransactionType;

            // Zero is not a defined CardTransType, so it is treated as "missing" and replaced by
            // the operation's own type.
            if (tranResultCsob.TransactionType == 0 && transactionTypeInput != null)
            {
                tranResultCsob.TransactionType = (CardTransType)transactionTypeInput;
            }

            tranResultCsob.VariableSymbol = tranResultOrigin.VariableSymbol;
            // The caller's reference is used only when the terminal returned no variable symbol
            // and the reference is not empty. A null reference passes this test and sets the
            // symbol to null.
            if ((tranResultCsob.VariableSymbol == string.Empty || tranResultCsob.VariableSymbol == null) && referenceNoInput != string.Empty)
            {
                tranResultCsob.VariableSymbol = referenceNoInput;
            }

            // The native code is returned unchanged next to the mapped ResultCode, so callers can
            // still tell apart the specific ResponseErrorCodes values.
            tranResultCsob.OriginalCsobResponseCode = tranResultOrigin.OriginalCsobResponseCode;

            return tranResultCsob;
        }




    }
}

using System;
using System.Text;
using System.Xml.Linq;
using Syvafen.Core.Data;

namespace Syvafen.Core.Exceptions
{
    // Všechny typy výjimek používané v rámci Egon komponenty.
        /// <summary>
        ///     Výjimka v rámci jádra KZR.
        /// </summary>
        public class JadroException : Exception
        {
            /// <summary>
            ///     Ke zprávě z výjimky přidává popis chyby EGON
            /// </summary>
            public override string Message
            {
                get
                {
                    // The ISZR error text is appended only when the ISZR-aware constructor
                    // collected some; otherwise the plain message is kept.
                    if (_egonErrorString.Length > 0)
                    {
                        // Trailing line breaks are trimmed so the quoted error text closes on the
                        // same line, followed by two blank lines.
                        return string.Format("{0} -> \"{1} \"\n\n", base.Message, _egonErrorString.ToString().TrimEnd('\n', '\r'));
                    }
                    else
                    {
                        return base.Message;
                    }
                }
            }

            /// <summary>
            ///     Zajistí v případě chyby przene přes ISZR správné formátování zprávy
            /// </summary>
            public override string ToString()
            {
                // Same suffix as Message, but appended to the full ToString output including the
                // stack trace.
                string stackTrace = _egonErrorString.Length > 0 ? string.Format("{0} -> \"{1} \"\n\n", base.ToString(), _egonErrorString.ToString().TrimEnd('\n', '\r')) : base.ToString();
                // Plain text replacement of the socket exception type name, so the hint appears
                // wherever that name occurs, including in inner exceptions.
                return stackTrace.Replace("System.Net.Sockets.SocketException", "System.Net.Sockets.SocketException (tato chyba může být způsobena tím, že k rozhraní ISZR přistupujete z IP adresy, která není v systému základních registrů zaregistrována):");
            }
            private readonly StringBuilder _egonErrorString = new StringBuilder();

            /// <summary>
            ///     Konstruktuje novou instanci JadroException s uvedenou zprávou o výjimce a odkazem na vnitřní výjimku, jež je příčinou
            ///     této výjimky.
            /// </summary>
            public JadroException(string zprava, Exception innerEx)
                : base(zprava, innerEx)
            {
                Loguj();
            }

            /// <summary>
            ///     Inicializuje novou instanci třídy JadroException s určenou chybovou zprávou
            /// </summary>
            public JadroException(string zprava)
                : base(zprava)
            {
                Loguj();
            }

            /// <summary>
            ///     Konstruktuje novou instanci JadroException s uvedenou zprávou o výjimce a odkazem na vnitřní výjimku, jež je příčinou
            ///     této výjimky.
            /// </summary>
            protected JadroException(string zprava, Exception innerEx, IIszrService iszrService)
                : base(zprava, innerEx)
            {
                try
                {
                    // Each top-level element's text becomes one line; the response is expected to
                    // be XML.
                    foreach (var el in XDocument.Parse(iszrService.LastErrResponseString).Elements())
                    {
                        _egonErrorString.AppendLine(el.Value.TrimEnd('\n', '\r'));
                    }
                }
                catch
                {
                    // When the response is not parseable XML, the raw text is kept instead, unless
                    // it is blank.
                    if (!string.IsNullOrWhiteSpace(iszrService.LastErrResponseString))
                    {
                        _egonErrorString.AppendLine(iszrService.LastErrResponseString);
                    }
                }
                Loguj();
            }

            /// <summary>
            ///     Zjišťuje, zda vnitřní výjimky neobsahují JadroException či NoSectionException
            /// </summary>
            private void Loguj()
            {
                // Only the inner exception chain is inspected; with no inner exception nothing is
                // checked.
                if (InnerException != null)
                {
                    if (ExistujeVnorenaJadroException(InnerException) == false &&
                        ExistujeVnorenaNoSectionException(InnerException) == false)
                    {
                    }
                }
            }

            /// <summary>
            /// Walks the whole InnerException chain recursively; true if any level is a
            /// JadroException, including derived types.
            /// </summary>
            private static bool ExistujeVnorenaJadroException(Exception ex)
            {
                bool bRet = ex is JadroException;
                if (!bRet && ex.InnerException != null)
                {
                    bRet = ExistujeVnorenaJadroException(ex.InnerException);
                }
                return bRet;
            }

            private static bool ExistujeVnorenaNoSectionException(Exception ex)
            {
                bool bRet = ex is NoSectionException;
                if (!bRet && ex.InnerException != null)
                {
                    bRet = ExistujeVnorenaNoSectionException(ex.InnerException);
                }
                return bRet;
            }
        }

        /// <summary>
        ///     Teto třídu instancujeme výhradně při chybách v dtabázi KZR.
        /// </summary>
        public class DataException : JadroException
        {
            /// <summary>
            ///     Inicializuje novou instanci třídy s určenou chybovou zprávou a odkazem na vnitřní výjimku, jež je příčinou této
            ///     výjimky.
            /// </summary>
            public DataException(string zprava, Exception innerEx)
                : base(zprava, innerEx)
            {
            }

            /// <summary>
            ///     Inicializuje novou instanci třídy DataException s určenou chybovou zprávou
            /// </summary>
            public DataException(string zprava)
                : base(zprava)
            {
            }
        }

        /// <summary>
        ///     Teto třídu instancujeme výhradně při chybách v konfiguraci.
        /// </summary>
        public class ConfigException : JadroException
        {
            /// <summary>
            ///     Inicializuje novou instanci třídy s určenou chybovou zprávou a odkazem na vnitřní výjimku, jež je příčinou této
            ///     výjimky.
            /// </summary>
            public ConfigException(string zprava, Exception innerEx)
                : base(zprava, innerEx)
            {
            }
            /// <summary>
            ///     Inicializuje novou instanci třídy ConfigException s určenou chybovou zprávou
            /// </summary>
            public ConfigException(string zprava)
                : base(zprava)
            {
            }
        }

        /// <summary>
        ///     Teto třídu instancujeme výhradně při chybách v rámci WCF volání. Nastane-li chyba/timeout v rámci WCF volání, je
        ///     instancována tato třída,
        ///     která je zalogována ve zpětné vazbě do IDM a též je poslána nikoliv jako fault do IDM, ale je poslána řádně v rámci
        ///     response do IDMu, aby
        ///     se s instancí této třídy mohlo dále pracovat.
        /// </summary>
        public class EGONException : JadroException
        {
            /// <summary>
            /// {0} is replaced by the service code passed to the constructor.
            /// </summary>
            private const string CnstTextChyby = "Volání eGon služby {0} skončilo chybou";

            /// <summary>
            ///     Inicializuje novou instanci třídy s určenou chybovou zprávou a odkazem na vnitřní výjimku, jež je příčinou této
            ///     výjimky.
            /// </summary>
            public EGONException(string kodSluzby, Exception innerEx, IIszrService iszrService)
                : base(string.Format(CnstTextChyby, kodSluzby), innerEx, iszrService)
            {
            }
        }

        /// <summary>
        /// Gets the exception thrown when the Egon protocol fails.
        /// </summary>
        public class EGONExceptionNoMessage : Exception
        {
            /// <summary>
            /// Derives from Exception directly, so it does not get the ISZR error text or the
            /// socket hint from JadroException.
            /// </summary>
            public EGONExceptionNoMessage(string zprava)
                : base(zprava)
            {
            }
        }
        

        /// <summary>
        ///     Výjimka, která je naplněna při selhání čtění hlavní sekce v CM.
        /// </summary>
        internal class NoSectionException : Exception
        {
            /// <summary>
            /// Internal, so only this assembly can throw it; JadroException still recognises it in
            /// inner chains.
            /// </summary>
            internal NoSectionException(string zprava)
                : base(zprava)
            {
            }
        }

        public class NoSchedulerException : Exception
        {
            public NoSchedulerException(string zprava)
                : base(zprava)
            {
            }
        }
}

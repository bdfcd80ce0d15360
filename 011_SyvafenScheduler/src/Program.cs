/*
 * Main runs one scheduler pass from the command line. It creates the logger, prints assembly
 * details, logs the raw command line, then parses the arguments into StartupParameters. The
 * parameters are checked in order, and Zpracovani runs only if every check passed. An exception is
 * printed in red and sets the exit code to -1, and a timestamped closing line is written to the
 * console and the log in every case.
 */
using System;

namespace Syvafen.Scheduler
{
  class Program
  {
    static void Main(string[] args)
    {
      // Constructed outside the try, so any failure while opening or writing the daily log here is
      // not handled by the catch below.
      ConsoleLogger logger = new ConsoleLogger();
      int iRet = 0;
      try
      {
        bool okParametry = true;
        logger.FillConsoleWindow();
        logger.WriteArgsToLog();

        StartupParameters startupParameters = new StartupParameters(args);

        #region "kontrola neznamych parametru"

        // Unknown parameters are only listed; they do not clear okParametry, so processing can
        // still run with them.
        if (startupParameters.UnknownParameters.Count > 0)
        {
          logger.DisplayEmptyLine();
          logger.WriteLine(false, "Nezname parametry prikazove radky:");
          foreach (var item in startupParameters.UnknownParameters)
            logger.WriteLine(false, "  {0}", item);
        }

        #endregion

        // KodAis keeps its default unless kodAis parsed as an integer, so a missing, unparseable
        // or non-positive code all stop processing here.
        if (startupParameters.KodAis <= 0)
        {
          okParametry = false;
          logger.DisplayEmptyLine();
          logger.SetConsoleColor(ConsoleColor.Red);
          logger.WriteLine(false, "Chyba vstupnich parametru:");
          logger.WriteLine(false, "  Neni zadan parametr kodAis");
          logger.ResetConsoleColor();
          logger.DisplayHelp();
        }

        if (startupParameters.ZjistiExpiraciCertifikatu)
        {
          // The else-if chain reports only the first broken rule. Example: PocetDnu01=90 and
          // PocetDnu02=14 pass every check, while 200 and 14 fail only the 62 to 186 range check.
          if (startupParameters.PocetDnu01 <= 0 || startupParameters.PocetDnu02 <= 0)
          {
            okParametry = false;
            logger.DisplayEmptyLine();
            logger.SetConsoleColor(ConsoleColor.Red);
            logger.WriteLine(false, "Chyba vstupnich parametru:");
            logger.WriteLine(false, "  Nektery z parametru pro pocty dnu nema pripustnou hodnotu nebo je nazev parametru chybny");
            logger.ResetConsoleColor();
            logger.DisplayHelp();
          }
          else if (startupParameters.PocetDnu01 == startupParameters.PocetDnu02)
          {
            okParametry = false;
            logger.DisplayEmptyLine();
            logger.SetConsoleColor(ConsoleColor.Red);
            logger.WriteLine(false, "Chyba vstupnich parametru:");
            logger.WriteLine(false, "  Pocet dnu pro prvni kontrolu expirace certifikatu (PocetDnu01) musi byt jiny nez PocetDnu02");
            logger.ResetConsoleColor();
            logger.DisplayHelp();
          }
          else if (startupParameters.PocetDnu01 < startupParameters.PocetDnu02)
          {
            okParametry = false;
            logger.DisplayEmptyLine();
            logger.SetConsoleColor(ConsoleColor.Red);
            logger.WriteLine(false, "Chyba vstupnich parametru:");
            logger.WriteLine(false, "  Pocet dnu pro prvni kontrolu expirace certifikatu (PocetDnu01) nesmi byt mensi nez PocetDnu02");
            logger.ResetConsoleColor();
            logger.DisplayHelp();
          }
          else if (startupParameters.PocetDnu01 > 186 || startupParameters.PocetDnu01 < 62)
          {
            okParametry = false;
            logger.DisplayEmptyLine();
            logger.SetConsoleColor(ConsoleColor.Red);
            logger.WriteLine(false, "Chyba vstupnich parametru:");
            logger.WriteLine(false, "  Pocet dnu pro prvni kontrolu expirace certifikatu (PocetDnu01) musi byt v intervalu 62 az 186");
            logger.ResetConsoleColor();
            logger.DisplayHelp();
          }
          else if (startupParameters.PocetDnu02 > 31 || startupParameters.PocetDnu02 < 7)
          {
            okParametry = false;
            logger.DisplayEmptyLine();
            logger.SetConsoleColor(ConsoleColor.Red);
            logger.WriteLine(false, "Chyba vstupnich parametru:");
            logger.WriteLine(false, "  Pocet dnu pro druhou kontrolu expirace certifikatu (PocetDnu02) musi byt v intervalu 7 az 31");
            logger.ResetConsoleColor();
            logger.DisplayHelp();
          }
        }

        // okParametry is false only after one of the validation blocks above printed its error and
        // the help text.
        if (okParametry)
        {
          Zpracovani hlavniZpracovani = new Zpracovani(logger, startupParameters);
          hlavniZpracovani.Zpracuj();
        }

        logger.ResetConsoleColor();
      }
      catch (Exception e)
      {
        logger.ResetConsoleColor();
        logger.WriteLine(false, string.Empty);
        logger.SetConsoleColor(ConsoleColor.Red);
        logger.WriteLine(false, e.ToString());
        logger.ResetConsoleColor();
        // Parameter errors leave iRet at 0, so only an exception gives a non-zero exit code.
        iRet = -1;
      }
      finally
      {
        // Runs after both success and an exception, so every run's log ends with a timestamped
        // line.
        logger.WriteLine(true, "Konec");
      }
      // Ends the process with iRet as its exit code.
      Environment.Exit(iRet);
    }
  }
}

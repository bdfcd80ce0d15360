using System;
using System.Linq;
using Syvafen.Fenix.Cuzk;

// Does the host's part: creates the COM classes (the host creates them by ProgId, i.e. their full names) and
// runs one job. Usage:
//   CuzkHost.exe check <file.vfk> | import <ODBC connect> <file.vfk>...
//   CuzkHost.exe owners <ODBC connect> <user> <password> <POSIdent>... | purposes|messages|state <user> <password>
static class Program
{
    static int Main(string[] args)
    {
        // The host runs with Czech regional settings.
        System.Threading.Thread.CurrentThread.CurrentCulture = new System.Globalization.CultureInfo("cs-CZ");
        try
        {
            string message = "";
            switch (args[0])
            {
                case "check":
                    var checker = new CuzkVfk();
                    checker.TestCuzkEvent01 += (ref string[] blocks, ref string[] rows) =>
                    {
                        for (int i = 0; i < blocks.Length; i++) Console.WriteLine(blocks[i] + "\t" + rows[i]);
                    };
                    COMResult checkResult = checker.CheckFile(args[1]);
                    Console.WriteLine((EnResultState)checkResult.ResultState + " " + checkResult.Message);
                    break;
                case "import":
                    var vfk = new CuzkVfk();
                    vfk.Initialize(args[1], Environment.UserName);
                    string[] files = args.Skip(2).ToArray();
                    vfk.CheckFile(files[0]);
                    COMResult importResult = vfk.StateImport(ref files);
                    Console.WriteLine((EnResultState)importResult.ResultState + " " + importResult.Message);
                    break;
                case "owners":
                    var ctios = new CuzkWsdpCtios();
                    ctios.Initialize(args[1], args[2], args[3], 1, "USP", "Kontrola vlastníků", true, "", Environment.UserName, Environment.UserName, ref message);
                    string[] owners = args.Skip(4).ToArray();
                    Console.WriteLine(ctios.CtiVlastnika(ref owners));
                    break;
                case "purposes":
                case "messages":
                    var ciselnik = new CuzkWsdpCiselnik();
                    ciselnik.Initialize(args[1], args[2]);
                    if (args[0] == "purposes")
                        foreach (var ucel in ciselnik.SeznamUcelu().ucel) Console.WriteLine(ucel.kod + "\t" + ucel.nazev);
                    else
                        foreach (var zprava in ciselnik.SeznamZprav().vysledek) Console.WriteLine(zprava.uroven + "\t" + zprava.Value);
                    break;
                case "state":
                    var ciselnik29 = new CuzkWsdpCiselnik29();
                    ciselnik29.Initialize(args[1], args[2]);
                    Console.WriteLine(ciselnik29.StavSluzby(ref message));
                    Console.WriteLine(message);
                    break;
            }
            return 0;
        }
        catch (Exception ex)
        {
            Console.Error.WriteLine(ex.GetType().Name + ": " + ex.Message);
            return 1;
        }
    }
}

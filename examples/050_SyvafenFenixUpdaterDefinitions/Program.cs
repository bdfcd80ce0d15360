// Host example for 050_SyvafenFenixUpdaterDefinitions: does what the updater program does with the library.
//   UpdaterHost report          FenixComFacade.CreateReport (created by class name, as COM does by ProgId)
//   UpdaterHost updates         Runner: detectability, FindUpdates, CollectUpdates
//   UpdaterHost settings        Runner.IsSetConfigurations (the manual configuration dialog)
//   UpdaterHost log <file>      LogFileReader + LogFileForm
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using Syvafen.Fenix.Updater.Definitions;

namespace UpdaterHost
{
    static class Program
    {
        [STAThread]
        static int Main(string[] args)
        {
            switch (args.Length > 0 ? args[0] : string.Empty)
            {
                case "report":
                    dynamic facade = Activator.CreateInstance(Type.GetType("Syvafen.Fenix.Updater.Definitions.Fenix.FenixComFacade, Syvafen.Fenix.Updater.Definitions", true));
                    Console.WriteLine(facade.CreateReport());
                    return 0;
                case "updates":
                    Runner runner = new Runner();
                    foreach (Product product in runner.Products)
                        Console.WriteLine(product.KeyName + ": " + (product.Detector.CanDetect() ? "detectable" : product.Detector.CannotDetectReason()));
                    runner.FindUpdates();
                    Console.WriteLine("Update available: " + runner.IsUpdateAvailable);
                    foreach (KeyValuePair<Product, string> update in runner.CollectUpdates())
                        Console.WriteLine(update.Key.KeyName + ":" + Environment.NewLine + update.Value);
                    return 0;
                case "settings":
                    Console.WriteLine("Configured: " + new Runner().IsSetConfigurations());
                    return 0;
                case "log":
                    string content = LogFileReader.GetContentFileLog(args[1]);
                    Console.WriteLine(content);
                    new LogFileForm(LogFileReader.ShortLogFileName(args[1]), content).ShowDialog();
                    return 0;
                default:
                    Console.WriteLine("UpdaterHost report | updates | settings | log <file>");
                    return 1;
            }
        }
    }
}

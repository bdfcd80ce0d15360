using System;
using Microsoft.Win32;

namespace Syvafen.SingleSignOn.Example
{
    /// <summary>
    /// Does the host program's part: its installation writes the IDM settings under HKLM, then it creates
    /// the COM class by ProgId and asks about the current Windows user.
    /// Usage: SingleSignOnExample.exe serviceUrl subsystem [application]
    /// </summary>
    internal static class Program
    {
        private static int Main(string[] args)
        {
            if (args.Length < 2)
            {
                Console.WriteLine("SingleSignOnExample.exe serviceUrl subsystem [application]");
                return 2;
            }
            using (RegistryKey settings = Registry.LocalMachine.CreateSubKey(RegistryConfigurationPolicy.RootKeyName + @"\Helios"))
            {
                settings.SetValue("ServiceUrl", args[0]);
                settings.SetValue("MustUseIdm", "1");
            }

            IComSystemAuthorizer authorizer = (IComSystemAuthorizer)Activator.CreateInstance(
                Type.GetType("Syvafen.SingleSignOn.HeliosSystemAuthorizer, Syvafen.SingleSignOn", true));
            try
            {
                Console.WriteLine("MustUseIdm({0}) = {1}", args[1], authorizer.MustUseIdm(args[1]));
                Console.WriteLine("IsSubsystemPermitted({0}) = {1}", args[1], authorizer.IsSubsystemPermitted(args[1]));
                if (args.Length > 2)
                    Console.WriteLine("IsApplicationPermitted({0}, {1}) = {2}", args[1], args[2], authorizer.IsApplicationPermitted(args[1], args[2]));
                return 0;
            }
            catch (Exception ex)
            {
                Console.WriteLine("{0}: {1}", ex.GetType().FullName, ex.Message);
                return 1;
            }
        }
    }
}

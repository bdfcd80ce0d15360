using System.Reflection;

// The sign-in page shows this file version (AccountController.LogOn).
[assembly: AssemblyTitle("Syvafen.Browser")]
[assembly: AssemblyVersion("1.0.0.0")]
[assembly: AssemblyFileVersion("1.0.0.0")]

using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

[assembly: AssemblyTitle("Syvafen.Fenix.Security")]
[assembly: ComVisible(false)]
// K.GetBuildIdBytes16 (Process1.cs) reads this Guid as the build identity.
[assembly: Guid("501940fa-f9d5-4cf1-b17f-dd8c786668bc")]
[assembly: InternalsVisibleTo("031_SyvafenFenixSecurity.Tests")]

// Namespaces that files import and nothing declares; no type of them is used.
namespace Syvafen.Fenix.Pohl.Properties { }

namespace Syvafen.Fenix.Data.SqlServer { }

using Syvafen.IDM.Business;
using Syvafen.KZR.Business;
using Syvafen.KZR.Connector.Business;

namespace Syvafen.KZR.Connector
{
}

// Namespaces that files of this part import but no file declares (they held nothing these files use).
namespace Syvafen.Core.SUIP { }
namespace Syvafen.Core.General { }
namespace Syvafen.Core.Connector { }
namespace Syvafen.KZR.DAL { }
namespace Syvafen.KZR.DAL.Business { }
namespace Syvafen.KZR.DAL.ISZR { }
namespace Syvafen.KZR.Data { }
namespace Syvafen.KZR.Helpers { }
namespace Syvafen.KZR.AplikacniRozhrani.Business { }
namespace Syvafen.KZR.Connector.Core { }
namespace Syvafen.KZR.Connector.Logger { }
namespace Syvafen.KZR.Connector.KomponentaOvereniVerzeADMS3Agenda { }
namespace Syvafen.IDM.Connector.ISING.BezpecnostniText { }
namespace Syvafen.IDM.Connector.ISING.Test { }
namespace Syvafen.IDM.Connector.ContractBase { }
namespace Syvafen.IDM.Connector.Exceptions { }
namespace Syvafen.IDM.Connector.Business { }
namespace Syvafen.Services.KZR.RUIANWS { }
namespace Syvafen.KZR.ISZR.Prijemce { }
namespace Syvafen.KZR.ISZR.Priznak { }
namespace Syvafen.KZR.ISZR.RosVerifikaceFOPO { }
namespace Syvafen.KZR.ISZR.RosVerifikaceFOPO2 { }
namespace Syvafen.KZR.ISZR.RuianCtiSeznamAdres { }
namespace Syvafen.KZR.ISZR.RuianReverseGeocode { }
namespace Syvafen.KZR.ISZR.RuianVratAdresu { }
namespace Syvafen.KZR.ISZR.RobNetZmenaSeznam { }
namespace Syvafen.KZR.ISZR.RosDejAgendaZadost { }

namespace Syvafen.KZR.Connector
{
    /// <summary>Service contract that <see cref="Service"/> declares it implements (Service.RosNaplneniSeznamIco.cs); no member of it is called.</summary>
    internal interface IService { }
}

namespace Syvafen.KZR.Business
{
    /// <summary>Target of the <c>ServiceConnector</c> alias in Service.RosNaplneniSeznamIco.cs; nothing uses it.</summary>
    internal sealed class ServiceConnector { }
}

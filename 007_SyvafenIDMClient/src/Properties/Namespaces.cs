// Namespaces that files of this part import but no file declares (they held nothing these files use).
namespace Syvafen.Core.Base { }
namespace Syvafen.Core.TraceAction { }
namespace Syvafen.Core.Interface { }
namespace Syvafen.Core.Event { }
namespace Syvafen.Core.Dialogs { }
namespace Syvafen.Core.Tools { }
namespace Syvafen.Core.Misc { }
namespace Syvafen.IDM.BusinessLogic { }
namespace Syvafen.Fenix.SpolecneKlient.Interface { }
namespace Syvafen.Fenix.Utils { }
namespace Syvafen.ORS.Connector { }
namespace Syvafen.IDM.Client.Presenters.Windows { }
namespace Syvafen.IDM.Client.Interface { }
namespace Syvafen.IDM.Client.Windows { }
namespace Syvafen.IDM.Client.UDS { }
namespace Syvafen.IDM.Client.Translators { }
namespace Syvafen.IDM.Client.Misc { }
namespace Syvafen.IDM.Client.Forms { }
namespace Syvafen.IDM.Client.Classes { }
namespace Syvafen.IDM.Client.UserControls.PovoleniUcty { }
namespace Syvafen.IDM.Client.Business.UserControlEvents { }
namespace SW.Controls { }  // an outside control library, of which these files use no type
namespace Syvafen.Fenix.Croseus.CroseusService.Contracts { }
namespace Syvafen.Fenix.Croseus.CroseusService.Rights.Enums { }
namespace Syvafen.Fenix.Croseus.CroseusService.Rights.Contracts { }
namespace Syvafen.KZR.Data { }
namespace Syvafen.KZR.Base { }

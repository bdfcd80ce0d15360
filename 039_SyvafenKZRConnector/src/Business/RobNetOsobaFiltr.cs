using System.ServiceModel;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;

namespace Syvafen.KZR.Connector.Business
{
    /// <summary>
    /// Adds nothing to the base filter; it gives the connector its own type name for the same
    /// criteria.
    /// </summary>
    public class RobNETOsobaFiltr : RobOsobaFiltr
    {
        public RobNETOsobaFiltr() : base()
        { }
    }
}

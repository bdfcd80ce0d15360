/*
 * Subclasses RnObecFiltr, adding no members and only calling its parameterless constructor.
 */
using System.ServiceModel;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;

namespace Syvafen.KZR.Connector.Business
{
    public class RuianNetObecFiltr : RnObecFiltr
    {
        public RuianNetObecFiltr() : base()
        { }
    }
}

/*
 * Subclasses RnAdresniMistoFiltr, adding no members and only calling its parameterless
 * constructor.
 */
using System.ServiceModel;
using Syvafen.IDM.Business;
using Syvafen.KZR.Business;

namespace Syvafen.KZR.Connector.Business
{
    public class RuianNetAdresaFiltr : RnAdresniMistoFiltr
    {
        public RuianNetAdresaFiltr() : base()
        {}
    }
}

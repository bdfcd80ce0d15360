using System;
using System.CodeDom.Compiler;
using System.ComponentModel;
using System.Diagnostics;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;
using Syvafen.KZR.ISZR.Services;
using Syvafen.KZR.ISZR.Services.Interfaces;

// Schema and proxy types of this ISZR service that the code uses and the repository lacks. Where the same
// schema type stands in another service's proxy (051, 022), its declaration is repeated here; the others
// and the Iszr*Service proxy class are written from their calls.
namespace Syvafen.KZR.ISZR.VFR
{

    public partial class AbstractFeatureType {
    }

    public partial class MluvnickeCharakteristikyType {
    }

    public partial class NespravnyUdajType {
    }

    public partial class ObecIntType {
    }

    public partial class OkresIntType {
    }

    public partial class PointPropertyType {
    }

    public partial class PouIntType {
    }
}

using Syvafen.Core.DAO;
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.ReklamujUdajeRos;
using Syvafen.Core.Extensions;
using Syvafen.KZR.Business.DAO;

namespace Syvafen.KZR.ISZR
{
    /// <summary>
    /// Empty placeholder; it holds no state and sends nothing.
    /// </summary>
    internal class ZpracovaniReklamujUdajeRos
    {

        public ZpracovaniReklamujUdajeRos()
        {
           
        }

    }

}

/*
 * Declares an internal class that has only an empty constructor, with no fields or methods.
 */
using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using Syvafen.IDM.ISZR;
using Syvafen.KZR.ISZR.ReklamujUdajeRob;

namespace Syvafen.KZR.ISZR
{
    internal class ZpracovaniReklamujUdajeRob
    {

        public ZpracovaniReklamujUdajeRob()
        {
           
        }

    }

}

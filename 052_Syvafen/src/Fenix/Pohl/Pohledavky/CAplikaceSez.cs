/*
 * Builds lists of CAplikace from loaded application data, either for all rows or for rows selected
 * by a prefix; both fill methods clear the list first, so a second call replaces its contents
 * instead of appending.
 */
using System.Collections.Generic;
using Syvafen.Fenix.Pohl;

namespace Syvafen.Fenix.Pohl.Pohledavky
{
    internal class CAplikaceSez : System.Collections.Generic.List<CAplikace>
    {
        public void NaplnitVSemi(ref Syvafen.Fenix.Data.CDbServer aDbServer)
        {
            this.Clear();
            Data.CAplikaceDataSez tbDataSez = new Data.CAplikaceDataSez();

            tbDataSez.NaplnitVsemi(aDbServer);
            foreach (Data.CAplikaceData pol in tbDataSez)
            {
                // The internal constructor keeps the loaded data object itself and starts the item
                // as Puvodni.
                CAplikace novaPol = new CAplikace(pol);
                this.Add(novaPol);
            }
        }

        public void NaplnitDleAplikace(ref Syvafen.Fenix.Data.CDbServer aDbServer, string aPrefixAplikace)
        {
            this.Clear();
            Data.CAplikaceDataSez tbDataSez = new Data.CAplikaceDataSez();

            tbDataSez.NaplnitDleAlikace(aDbServer, aPrefixAplikace);
            foreach (Data.CAplikaceData pol in tbDataSez)
            {
                CAplikace novaPol = new CAplikace(pol);
                this.Add(novaPol);
            }
        }

    }
}

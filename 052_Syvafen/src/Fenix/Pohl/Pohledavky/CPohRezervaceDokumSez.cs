/*
 * Loads every reservation through PohRezervaceDokumDataSez.NaplnitVsemi and wraps each row in a
 * CPohRezervaceDokum with state Puvodni; the list is cleared first, so a reload replaces its
 * content.
 */
using System.Collections.Generic;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.Data;

namespace Syvafen.Fenix.Pohl.Pohledavky
{
    /// <summary>
    /// Třída kolekce rezervací dokumentů
    /// </summary>
    class CPohRezervaceDokumSez : List<CPohRezervaceDokum>
    {
        public void NaplnitVSemi(ref CDbServer aDbServer)
        {
            //smaz kolekci 
            this.Clear();

            PohRezervaceDokumDataSez lDataSez = new PohRezervaceDokumDataSez();
            lDataSez.NaplnitVsemi(ref aDbServer);

            foreach (Data.PohRezervaceDokumData lData in lDataSez)
            {
                CPohRezervaceDokum lObj = new CPohRezervaceDokum(lData);
                this.Add(lObj);
            }
        }

    }
}

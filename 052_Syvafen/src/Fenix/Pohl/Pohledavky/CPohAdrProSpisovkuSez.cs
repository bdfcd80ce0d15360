/*
 * Typed list of CPohAdrProSpisovku filled from the data layer. Each fill method clears the list,
 * loads rows through PohAdrProSpisovkuDataSez with the given id and server, and wraps every row in
 * a CPohAdrProSpisovku, so a repeated call replaces the content instead of appending.
 */
using System.Collections.Generic;
using Syvafen.Fenix.Data;
using Syvafen.Fenix.Pohl.Data;

namespace Syvafen.Fenix.Pohl.Pohledavky
{
    /// <summary>
    /// Kolekce pro administraci adres pro spisovku
    /// </summary>
    class CPohAdrProSpisovkuSez : List<CPohAdrProSpisovku>
    {
        public void NaplintSeDleIdAdresaProSpisovku(int aIdAdresaProSpivovku, CDbServer aDbServer)
        {
            this.Clear();

            PohAdrProSpisovkuDataSez lDataSez = new PohAdrProSpisovkuDataSez();
            lDataSez.NaplnitDleId(aIdAdresaProSpivovku, aDbServer);

            foreach (Data.PohAdrProSpisovkuData lData in lDataSez)
            {
                CPohAdrProSpisovku lObj = new CPohAdrProSpisovku(lData);
                this.Add(lObj);
            }
        }



        /// <summary>
        /// Differs from the method above only in calling NaplnitVsemi on the data list, with the
        /// same id argument.
        /// </summary>
        public void NaplnitVSemi(int aIdAdresaProSpisovku, CDbServer aDbServer)
        {
            this.Clear();
            PohAdrProSpisovkuDataSez lDataSez = new PohAdrProSpisovkuDataSez();
            lDataSez.NaplnitVsemi(aIdAdresaProSpisovku, aDbServer);

            foreach (Data.PohAdrProSpisovkuData lData in lDataSez)
            {
                CPohAdrProSpisovku lObj = new CPohAdrProSpisovku(lData);
                this.Add(lObj);
            }

        }
    }
}

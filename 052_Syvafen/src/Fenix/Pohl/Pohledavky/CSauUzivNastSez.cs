using System.Collections.Generic;

namespace Syvafen.Fenix.Pohl.Pohledavky
{
    /// <summary>
    /// třída kolekce uživatelských parametrů
    /// </summary>
    class CSauUzivNastSez : List<CSauUzivNast>
    {
        /// <summary>
        /// Naplní seznam s nastaveným uživatelem pro pohledavky
        /// </summary>
        /// <param name="aIdLogin"></param>
        /// <param name="aIdAplikace"></param>
        /// <param name="aNazavPolozky"></param>
        /// <param name="aDbServer"></param>
        public void NaplnitSeUzivNastavenim(int aIdLogin, short aIdAplikace, string aNazavPolozky, ref Syvafen.Fenix.Data.CDbServer aDbServer)
        {
            // The loaded rows stay in the local lDataSez and are not copied into this list, so the
            // list stays empty after the call.
            Data.CSauUzivNastDataSez lDataSez = new Data.CSauUzivNastDataSez();
            lDataSez.NactiUzivNastaveni(aIdLogin, aIdAplikace, aNazavPolozky, ref aDbServer);
        }

    }
}

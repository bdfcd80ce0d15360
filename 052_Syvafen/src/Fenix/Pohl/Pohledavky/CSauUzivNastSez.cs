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
            Data.CSauUzivNastDataSez lDataSez = new Data.CSauUzivNastDataSez();
            lDataSez.NactiUzivNastaveni(aIdLogin, aIdAplikace, aNazavPolozky, ref aDbServer);
            foreach (Data.CSauUzivNastData lData in lDataSez)
            {
                CSauUzivNast lNastaveni = new CSauUzivNast(lData);
                // The query matches the login and the application; the item is picked here by its
                // name, which a fixed-length column pads with spaces.
                if (lNastaveni.nazev_polozky.Trim() == aNazavPolozky)
                    this.Add(lNastaveni);
            }
        }

    }
}

/*
 * Keeps a filing-service type and four boolean flags, which the constructor resets to undetermined
 * and false before taking the shared database server. Loading from user settings runs at most once
 * per instance and is guarded by fDataBylaNactena.
 */
using Syvafen.Fenix.Com.UniServer;
using Syvafen.Fenix.Pohl.Core;
using Syvafen.Fenix.Pohl.Pohledavky;
using static Syvafen.Fenix.Pohl.Core.Spol;
using Syvafen.Fenix.Data;

namespace Syvafen.Fenix.Pohl.SpisovaSluzba
{
    public class CPohlNastaveniEzop
    {
        const string conNazTridy = "CPohNastaveniSpisovky.";
        const string conSpisovkaZadna = "nic";
        const string conSpisovkaEzop = "ezop";
        const string conSpisovkaEObec = "eobec";

        bool fDataBylaNactena;
        enTypSpisovky fTypVazbyNaSpisovku;
        bool fCislaJednaciZeSpisovky;
        bool fDokumentyUkladatDoSpisovky;
        bool fOdesilatPresSpisovku;
        bool fDoruceniZeSpisovky;

        CDbServer mDbServer;
        //============================================================

        void NacistUdajeZDatabazeKdyzNejsouNacteny()
        {
            // The load runs only while fDataBylaNactena is false and then sets it, so later calls
            // do nothing; of the flags, only fCislaJednaciZeSpisovky is assigned here.
            if (fDataBylaNactena == false)
            {
                fCislaJednaciZeSpisovky = false;               

                var lSau_uziv_nast = new CSauUzivNast();
                lSau_uziv_nast.NaplnitSeUzivNastavenim(0, 0, "aaa", ref mDbServer);
                fDataBylaNactena = true;
            }
            
        }

        void Inicializace()
        {
            fTypVazbyNaSpisovku = enTypSpisovky.enTypSpisovky_Neurcen;

            fDataBylaNactena = false;

            fCislaJednaciZeSpisovky = false;

            fDokumentyUkladatDoSpisovky = false;

            fOdesilatPresSpisovku = false;

            fDoruceniZeSpisovky = false;
        }

        public CPohlNastaveniEzop()
        {
            Inicializace();
            mDbServer = CUniServer.DbServer();            
        }
    }
}

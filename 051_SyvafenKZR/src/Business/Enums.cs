/*
 * Two Int16-backed enums nested in one class, so every member is a two-byte signed value named
 * through the enclosing class.
 */
using System;

namespace Syvafen.KZR.Business
{
    public class Enums
    {
        public enum enISZROdpovedStatus : Int16
        {
            /// <summary>
            /// The Int16 base permits this negative value.
            /// </summary>
            BezOdpovedi = -1,
            Vsechny = 0,
            OK = 1,
            Varovani = 2,
            Chyba = 3,
            JeVAsynchronnimZpracovani = 10,
            ChybaISZR = 9999,
        }

        public enum enTypUdalosti : Int16
        {
            VsechnyTypyUdalosti = 0,
            DataROB = 1,
            DataROS = 2,
            DataRUIAN = 3,
            DataRPP = 4,

            SouborRUIAN = 50,
            /// <summary>
            /// Values are explicit, so declaring 5 after 50 changes neither.
            /// </summary>
            NacteniAsynchronniFronty = 5,
            IDMUspesnePrihlaseni = 100,
            IDMNeuspesnePrihlaseni = 101,
            IDMNeniOpravneniAIS = 102
        }
    }
}

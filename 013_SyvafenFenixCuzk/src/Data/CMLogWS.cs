/*
 * Holds one web-service log row as plain fields with no logic: the calling application, purpose,
 * key, target service and its state, payload, note, user and write time.
 */
using System;

using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
    public class CMLogWS
    {
        /// <summary>
        /// Starts at -1, as do AplSystem, WsSystem and WsStav; DatumZapis starts at DefaultDatum
        /// rather than default(DateTime).
        /// </summary>
        public int IdLogWs = -1;
        public int AplSystem = -1;
        public String AplZkratka = ConstantsFxI.DefaultString;
        public String Ucel = ConstantsFxI.DefaultString;
        public String Klic = ConstantsFxI.DefaultString;
        public int WsSystem = -1;
        public String WsNazev = ConstantsFxI.DefaultString;
        public int WsStav = -1;
        public String Data = ConstantsFxI.DefaultString;
        public String Note = ConstantsFxI.DefaultString;
        public String JmenoUziv = ConstantsFxI.DefaultString;
        public String LoginUziv = ConstantsFxI.DefaultString;
        public DateTime DatumZapis = ConstantsFxI.DefaultDatum;        
    }
}

/*
 * Plain mutable record of one evidence entry: public fields only, no behaviour, with validity
 * dates and the update time held as strings rather than DateTime.
 */
using System;

using Syvafen.Fenix.Cuzk.Core.Constans;

namespace Syvafen.Fenix.Cuzk.Data
{
    public class CMEvid
    {
        //aplikační datové struktury subjektu řízení
        public int Id = -1;
        public String Verze = ConstantsFxI.DefaultString;
        public String Vytvoreno = ConstantsFxI.DefaultString;
        public String Puvod = ConstantsFxI.DefaultString;
        public String Jmeno = ConstantsFxI.DefaultString;
        public String PlatnostOd = ConstantsFxI.DefaultString;
        public String PlatnostDo = ConstantsFxI.DefaultString;
        public String DatAktual = ConstantsFxI.DefaultString;
        public int Zm;
        public int Cteno;
        public int Osobdata;
        public String Uziv = ConstantsFxI.DefaultString;
    }
}

using System;
using System.Collections.Generic;

namespace Syvafen.Fenix.Spol
{
    /// <summary>An integer criterion that may be left out (Nothing).</summary>
    public class CFenInt
    {
        public int Hodnota { get; set; }
        public CFenInt DatKlon() { return new CFenInt { Hodnota = Hodnota }; }
        public override string ToString() { return Hodnota.ToString(); }
    }

    /// <summary>A text criterion that may be left out (Nothing).</summary>
    public class CFenString
    {
        public string Hodnota { get; set; }
        public CFenString DatKlon() { return new CFenString { Hodnota = Hodnota }; }
        public override string ToString() { return Hodnota; }
    }

    /// <summary>A date criterion that may be left out (Nothing).</summary>
    public class CFenDatum
    {
        public DateTime Hodnota { get; set; }
        public CFenDatum DatKlon() { return new CFenDatum { Hodnota = Hodnota }; }
        public override string ToString() { return Funkce.DatumToStr(Hodnota); }
    }

    /// <summary>Identification number (IČO) of a person or company, kept as text.</summary>
    public class CIco
    {
        public string Hodnota { get; set; }
        public CIco DatKlon() { return new CIco { Hodnota = Hodnota }; }
        public override string ToString() { return Hodnota; }
    }

    /// <summary>A list of Int32 ids.</summary>
    public class CInt32Sez : List<int>
    {
        /// <summary>The ids for an SQL IN list, e.g. "1,5,7".</summary>
        public string DatSezCiselOddelenyCarkou()
        {
            return string.Join(",", this);
        }

        public CInt32Sez DatKlon()
        {
            CInt32Sez ret = new CInt32Sez();
            ret.AddRange(this);
            return ret;
        }
    }
}

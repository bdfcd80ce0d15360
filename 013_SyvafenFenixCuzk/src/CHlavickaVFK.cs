/*
 * A plain mutable holder for eight string values and two integer values, each a read-write
 * property over a private field, with no validation or conversion.
 */
using System;

namespace Syvafen.Fenix.Cuzk
{
    /// <summary>
    /// Declared without an access modifier, so the class is internal and usable only inside this
    /// assembly.
    /// </summary>
    class CHlavickaVFK
    {
        /// <summary>
        /// Every string field starts as an empty string rather than null, so reading an unset
        /// property gives empty text.
        /// </summary>
        private String mVerze = String.Empty;
        private String mVytvoreno = String.Empty;
        private String mPuvod = String.Empty;
        private String mCodepage = String.Empty;
        private String mSkupina = String.Empty;
        private String mJmeno = String.Empty;
        private String mPlatnostOd = String.Empty;
        private String mPlatnostDo = String.Empty;
        /// <summary>
        /// Both integer fields start at zero, and their setters accept any integer.
        /// </summary>
        private Int32 mZmeny = 0;
        private Int32 mOsobdata = 0;
        public String Verze { get { return mVerze; } set { mVerze = value; } }
        public String Vytvoreno { get { return mVytvoreno; } set { mVytvoreno = value; } }
        public String Puvod { get { return mPuvod; } set { mPuvod = value; } }
        public String Codepage { get { return mCodepage; } set { mCodepage = value; } }
        public String Skupina { get { return mSkupina; } set { mSkupina = value; } }
        public String Jmeno { get { return mJmeno; } set { mJmeno = value; } }
        public String PlatnostOd { get { return mPlatnostOd; } set { mPlatnostOd = value; } }
        public String PlatnostDo { get { return mPlatnostDo; } set { mPlatnostDo = value; } }
        public Int32 Zmeny { get { return mZmeny; } set { mZmeny = value; } }
        public Int32 Osobdata { get { return mOsobdata; } set { mOsobdata = value; } }
    }
}

/*
 * Holds one name/value pair as two strings. Both are set by the constructor and can be changed
 * later through PolNazev and PolHodnota. Neither is checked, so null or empty values are kept as
 * given.
 */
using System;

namespace Syvafen.IDM.ConfigEditorUtil
{
    public class RadekRorKonfig
    {
        private String _polNazev;
        public String PolNazev
        {
            get { return _polNazev; }
            set { _polNazev = value; }
        }

        private String _polHodnota;
        public String PolHodnota
        {
            get { return _polHodnota; }
            set { _polHodnota = value; }
        }

        public RadekRorKonfig(string nazevPolozky, string hodnotaPolozky)
        {
            _polHodnota = hodnotaPolozky;
            _polNazev = nazevPolozky;
        }
    }
}

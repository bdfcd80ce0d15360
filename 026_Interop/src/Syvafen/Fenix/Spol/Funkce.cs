using System;
using Microsoft.VisualBasic.CompilerServices;

namespace Syvafen.Fenix.Spol
{
    /// <summary>
    /// Shared helper functions of the Fenix libraries. A VB module (StandardModule), so VB callers
    /// reach its members also as Spol.X or, with the namespace imported, unqualified.
    /// </summary>
    [StandardModule]
    public static class Funkce
    {
        /// <summary>
        /// A value of the object changed: an unset object becomes new, a saved one becomes changed;
        /// new, changed and deleted objects keep their state.
        /// </summary>
        public static void ZmenitDbStavPriZmeneObjektu(ref enStavDbObjektu aStav)
        {
            if (aStav == enStavDbObjektu.NULL) aStav = enStavDbObjektu.Novy;
            else if (aStav == enStavDbObjektu.enStavDbObjektu_JeVDb) aStav = enStavDbObjektu.enStavDbObjektu_ZmenenyJeVDb;
        }

        /// <summary>
        /// Marks the object for deletion: a row in the database is to be deleted, an object never
        /// written is simply dropped.
        /// </summary>
        public static void NastavitStavKeSmazani(ref enStavDbObjektu aStav)
        {
            if (aStav == enStavDbObjektu.enStavDbObjektu_JeVDb || aStav == enStavDbObjektu.enStavDbObjektu_ZmenenyJeVDb)
                aStav = enStavDbObjektu.enStavDbObjektu_SmazanyJeVDb;
            else if (aStav == enStavDbObjektu.NULL || aStav == enStavDbObjektu.Novy)
                aStav = enStavDbObjektu.enStavDbObjektu_NeniVDb;
        }

        /// <summary>True when saving the object writes something (new, changed or to delete).</summary>
        public static bool JeTrebaZapsatDoDb(enStavDbObjektu aStav)
        {
            return aStav == enStavDbObjektu.Novy || aStav == enStavDbObjektu.enStavDbObjektu_ZmenenyJeVDb
                || aStav == enStavDbObjektu.enStavDbObjektu_SmazanyJeVDb;
        }

        /// <summary>True when the text is not empty and holds the digits 0-9 only.</summary>
        public static bool RetezecObsahujePouzeCislice(string aRetezec)
        {
            if (string.IsNullOrEmpty(aRetezec)) return false;
            foreach (char c in aRetezec)
                if (c < '0' || c > '9') return false;
            return true;
        }

        /// <summary>True for a space or a letter A-Z / a-z.</summary>
        public static bool JeToPismenoBezDiakritikyNeboMezera(char aZnak)
        {
            return aZnak == ' ' || (aZnak >= 'A' && aZnak <= 'Z') || (aZnak >= 'a' && aZnak <= 'z');
        }

        /// <summary>Date as the Czech short form, e.g. 05.03.2024.</summary>
        public static string DatumToStr(DateTime aDatum)
        {
            return aDatum.ToString("dd.MM.yyyy");
        }
    }

    /// <summary>Shared constants.</summary>
    public static class Konstanty
    {
        /// <summary>The smallest date Fenix keeps (1.1.1900); stands for "no date".</summary>
        public static readonly DateTime conMinDate = new DateTime(1900, 1, 1);

        /// <summary>The largest date Fenix keeps; stands for "no end".</summary>
        public static readonly DateTime conMaxDate = new DateTime(9999, 12, 31);
    }

    /// <summary>The shared constants as an object, for VB callers that create one.</summary>
    public class CKonstanty
    {
        public DateTime conMinDate
        {
            get { return Konstanty.conMinDate; }
        }
    }
}

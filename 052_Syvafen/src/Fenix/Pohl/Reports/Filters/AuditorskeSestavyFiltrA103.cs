/*
 * Holds the settings of a report filter, set through COM properties, and turns them into a
 * readable, multi-line description. The constructor marks every date as unset with
 * DateTime.MinValue. GetFiltrDescription starts with "Filtr: " and the type line built by
 * CoreFilters. It then adds one indented line for each active option and ends with the
 * payment-method text, which CoreFilters leaves empty for Neuvedeno.
 */
using System;
using System.Runtime.InteropServices;
using System.Text;
using Syvafen.Fenix.Pohl.Business;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;
using Syvafen.Fenix.Pohl.Forms;

namespace Syvafen.Fenix.Pohl.Reports.Filters
{
    [Microsoft.VisualBasic.ComClass("8B3D89F3-0C9E-4641-8962-A7C5D1254BC3", "36853C6E-0565-4939-85C8-A77819D7027E", "8E3BB57F-DA84-478B-87B9-280AB7F9683A")]
    [ComDefaultInterface(typeof(IAuditorskeSestavyFiltrA103))]
    public class AuditorskeSestavyFiltrA103 : BoInstance, IAuditorskeSestavyFiltrA103
    {
        /// <summary>
        /// Comma-separated list of type ids; when null or empty, CoreFilters describes it as all
        /// types.
        /// </summary>
        public string TypPohledavkyIdSeznam { set; get; }
        public bool SdruzeniPlatci { set; get; }
        public DateTime PredpisSplatnostOd { set; get; }
        public DateTime PredpisSplatnostDo { set; get; }
        public DateTime SplatkaUhradaOd { set; get; }
        public DateTime SplatkaUhradaDo { set; get; }
        public EnPohledavkaZpusobUhrady ZpusobUhrady { set; get; }
        public bool ZahrnoutNuloveZustatky { set; get; }
        public EnZahrnoutZustatky ZahrnoutZustatky { set; get; }
        public string RazeniSestavy { set; get; }

        /// <summary>
        /// With these defaults the description shows no dates and no balance restriction. It does
        /// include the zero-balance line, because ZahrnoutNuloveZustatky starts as true.
        /// </summary>
        public AuditorskeSestavyFiltrA103()
        {
            SdruzeniPlatci = false;
            PredpisSplatnostOd = DateTime.MinValue;
            PredpisSplatnostDo = DateTime.MinValue;
            SplatkaUhradaOd = DateTime.MinValue;
            SplatkaUhradaDo = DateTime.MinValue;
            ZpusobUhrady = EnPohledavkaZpusobUhrady.Neuvedeno;
            ZahrnoutNuloveZustatky = true;
            ZahrnoutZustatky = EnZahrnoutZustatky.KladneIZaporne;
            RazeniSestavy = "";
        }

        public string GetFiltrDescription
        {
            get
            {
                // Every following line is indented by "Filtr: ".Length, which is 7 spaces, so it
                // lines up under the text after the prefix.
                StringBuilder custText = new StringBuilder("Filtr: ");
                // The type text ends with a line break, so each option line below starts on its
                // own line.
                custText.Append(CoreFilters.GetTextPohledavkyTypPohledavky(DbServer, TypPohledavkyIdSeznam));

                if (SdruzeniPlatci)
                    custText.AppendLine(String.Format("{0}Jen sdružení plátci", new String(' ', "Filtr: ".Length)));

                // A date is listed only when it is not MinValue and also passes IsBetweenEE
                // against ConMinDate and ConMaxDate. The same test is applied to each of the four
                // dates.
                if (!PredpisSplatnostOd.Equals(DateTime.MinValue) && PredpisSplatnostOd.IsBetweenEE(Constants.ConMinDate, Constants.ConMaxDate))
                    custText.AppendLine(String.Format("{0}Splatnost předpisu Od: {1}", new String(' ', "Filtr: ".Length), PredpisSplatnostOd.ToShortDateString()));

                if (!PredpisSplatnostDo.Equals(DateTime.MinValue) && PredpisSplatnostDo.IsBetweenEE(Constants.ConMinDate, Constants.ConMaxDate))
                    custText.AppendLine(String.Format("{0}Splatnost předpisu Do: {1}", new String(' ', "Filtr: ".Length), PredpisSplatnostDo.ToShortDateString()));

                if (!SplatkaUhradaOd.Equals(DateTime.MinValue) && SplatkaUhradaOd.IsBetweenEE(Constants.ConMinDate, Constants.ConMaxDate))
                    custText.AppendLine(String.Format("{0}Úhrady Od: {1}", new String(' ', "Filtr: ".Length), SplatkaUhradaOd.ToShortDateString()));

                if (!SplatkaUhradaDo.Equals(DateTime.MinValue) && SplatkaUhradaDo.IsBetweenEE(Constants.ConMinDate, Constants.ConMaxDate))
                    custText.AppendLine(String.Format("{0}Úhrady Do: {1}", new String(' ', "Filtr: ".Length), SplatkaUhradaDo.ToShortDateString()));

                if (ZahrnoutNuloveZustatky)
                    custText.AppendLine(String.Format("{0}Zahrnout nulové zůstatky", new String(' ', "Filtr: ".Length)));

                // Only JenKladne and JenZaporne add a line; KladneIZaporne, the default, adds
                // nothing.
                switch (ZahrnoutZustatky)
                {
                    case EnZahrnoutZustatky.JenKladne:
                        custText.AppendLine(String.Format("{0}Zahrnout jen kladné zůstatky", new String(' ', "Filtr: ".Length)));
                        break;
                    case EnZahrnoutZustatky.JenZaporne:
                        custText.AppendLine(String.Format("{0}Zahrnout jen záporné zůstatky", new String(' ', "Filtr: ".Length)));
                        break;
                }

                // Appended last, after all the option lines.
                custText.Append(CoreFilters.GetTextPohledavkaUhrada(ZpusobUhrady));

                return custText.ToStringFenix();
            }
        }
    }
}

/*
 * Holds a smaller report filter than A103, with a type list, two due-date bounds, two payment-date
 * bounds and a payment method, and builds its readable description. The dates default to
 * DateTime.MinValue, meaning unset. GetFiltrDescription writes "Filtr: " and the type line. It
 * then adds an indented line for each set date and ends with the payment-method text from
 * CoreFilters.
 */
using System;
using System.Text;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Com.UniServer;
using Syvafen.Fenix.Pohl.Business;
using Syvafen.Fenix.Pohl.ComInterfaces;
using Syvafen.Fenix.Pohl.Core;
using Syvafen.Fenix.Pohl.Forms;

namespace Syvafen.Fenix.Pohl.Reports.Filters
{
    [Microsoft.VisualBasic.ComClass("A3C17A96-55AD-4C17-B4E8-32FB6E5C0F09", "325C4BF4-61B2-43E8-A9A9-49238B6A2791", "799850D3-39C9-40AC-BE25-6466E6FF4623")]
    [ComDefaultInterface(typeof(IAuditorskeSestavyFiltrA104))]
    public class AuditorskeSestavyFiltrA104 : BoInstance, IAuditorskeSestavyFiltrA104
    {
        /// <summary>
        /// Comma-separated type ids; null or empty is described as all types.
        /// </summary>
        public string TypPohledavkyIdSeznam { set; get; }
        public DateTime PredpisSplatnostOd { set; get; }
        public DateTime PredpisSplatnostDo { set; get; }
        public DateTime SplatkaUhradaOd { set; get; }
        public DateTime SplatkaUhradaDo { set; get; }
        public EnPohledavkaZpusobUhrady ZpusobUhrady { set; get; }

        /// <summary>
        /// The payment method starts at Neuvedeno, so no payment line appears until it is changed.
        /// </summary>
        public AuditorskeSestavyFiltrA104()
        {
            PredpisSplatnostOd = DateTime.MinValue;
            PredpisSplatnostDo = DateTime.MinValue;
            SplatkaUhradaOd = DateTime.MinValue;
            SplatkaUhradaDo = DateTime.MinValue;
            ZpusobUhrady = EnPohledavkaZpusobUhrady.Neuvedeno;
        }

        public string GetFiltrDescription
        {
            get
            {
                // The same 7-space indent that A103 uses aligns the later lines under the text
                // after "Filtr: ".
                StringBuilder custText = new StringBuilder("Filtr: ");
                custText.Append(CoreFilters.GetTextPohledavkyTypPohledavky(DbServer, TypPohledavkyIdSeznam));

                // A date appears only if it is not MinValue and passes IsBetweenEE against
                // ConMinDate and ConMaxDate.
                if (!PredpisSplatnostOd.Equals(DateTime.MinValue) && PredpisSplatnostOd.IsBetweenEE(Constants.ConMinDate, Constants.ConMaxDate))
                    custText.AppendLine(String.Format("{0}Splatnost předpisu Od: {1}", new String(' ', "Filtr: ".Length), PredpisSplatnostOd.ToShortDateString()));

                if (!PredpisSplatnostDo.Equals(DateTime.MinValue) && PredpisSplatnostDo.IsBetweenEE(Constants.ConMinDate, Constants.ConMaxDate))
                    custText.AppendLine(String.Format("{0}Splatnost předpisu Do: {1}", new String(' ', "Filtr: ".Length), PredpisSplatnostDo.ToShortDateString()));

                if (!SplatkaUhradaOd.Equals(DateTime.MinValue) && SplatkaUhradaOd.IsBetweenEE(Constants.ConMinDate, Constants.ConMaxDate))
                    custText.AppendLine(String.Format("{0}Úhrady Od: {1}", new String(' ', "Filtr: ".Length), SplatkaUhradaOd.ToShortDateString()));

                if (!SplatkaUhradaDo.Equals(DateTime.MinValue) && SplatkaUhradaDo.IsBetweenEE(Constants.ConMinDate, Constants.ConMaxDate))
                    custText.AppendLine(String.Format("{0}Úhrady Do: {1}", new String(' ', "Filtr: ".Length), SplatkaUhradaDo.ToShortDateString()));

                // Empty when ZpusobUhrady is Neuvedeno.
                custText.Append(CoreFilters.GetTextPohledavkaUhrada(ZpusobUhrady));

                return custText.ToStringFenix();
            }
        }
    }
}

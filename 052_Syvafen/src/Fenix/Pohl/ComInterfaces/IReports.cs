/*
 * COM-facing report contract. Each report method takes a Pohledavka or filter values and hands its
 * output back only through out strings, body and header, plus filtr for the three filtered
 * reports. Decimal ico crosses COM as Currency, and DoCancel is the one member without arguments.
 */
using System;
using System.Runtime.InteropServices;
using Syvafen.Fenix.Pohl.Business;
using Syvafen.Fenix.Pohl.Reports;


namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    public interface IReports
    {
        [ComVisible(true)]
        void DoCancel();
        [ComVisible(true)]
        void ParovaniPredpisu(Pohledavka poh, out string body, out string header);
        [ComVisible(true)]
        void ParovaniSplatek(Pohledavka poh, out string body, out string header);
        /// <summary>
        /// The type ids arrive as one string list, and typJednotky picks the
        /// Reports.Reports.EnTypJednotky unit in which pocetJednotekPoSplatnosti is counted.
        /// </summary>
        [ComVisible(true)]
        void NeuhrazenePredpisyPoSplatnosti([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ico
                                            , short rok, DateTime kDatu, string typPohledavkyIdSeznam, Reports.Reports.EnTypJednotky typJednotky
                                            , Int32 pocetJednotekPoSplatnosti, bool zahrnoutVsechnyRoky, out string body, out string header, out string filtr);
        /// <summary>
        /// Unlike the two filtered reports beside it, this one takes no unit type or count, only
        /// the zahrnoutCastecneHrazenePredpisy flag.
        /// </summary>
        [ComVisible(true)]
        void UhrazenoPoSplatnosti([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ico
                                   , short rok, DateTime kDatu, string typPohledavkyIdSeznam
                                   , bool zahrnoutCastecneHrazenePredpisy, bool zahrnoutVsechnyRoky, out string body, out string header, out string filtr);
        [ComVisible(true)]
        void PreplatkyPodleDoby([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ico, short rok, DateTime kDatu, string typPohledavkyIdSeznam
                                    , Reports.Reports.EnTypJednotky typJednotky, Int32 pocetJednotekPoSplatnosti, bool zahrnoutVsechnyRoky, out string body, out string header, out string filtr);
    }
}

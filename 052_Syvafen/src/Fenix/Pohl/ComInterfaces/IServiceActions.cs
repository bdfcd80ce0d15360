/*
 * COM-facing service contract: one action takes ic, a type and a date range, while two helpers
 * take dates by ref so COM callers see them updated.
 */
using System;
using System.Runtime.InteropServices;
namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    public interface IServiceActions
    {
        [ComVisible(true)]
        void NaplnFrontuPredpisuKUctovani([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ic, int typPoh, DateTime datumOd, DateTime datumDo);
        [ComVisible(true)]
        bool GetDateOdDo(ref System.DateTime datumOd, ref System.DateTime datumDo);
        [ComVisible(true)]
        bool GetSingleDate(ref System.DateTime datum);
    }
}

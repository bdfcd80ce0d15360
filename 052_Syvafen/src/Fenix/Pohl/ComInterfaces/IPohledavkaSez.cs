/*
 * COM-facing contract for a list of Pohledavka objects. A caller first fills the list, through
 * Naplnit with payer, year, type and variable-symbol range filters or through
 * NaplnitNeuhrazeneKDatu, then reads it via GetArray, GetEnumerator or Count. Decimal inputs cross
 * COM as Currency.
 */
using Syvafen.Fenix.Pohl.Business;
using System.Collections;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    public interface IPohledavkaSez
    {
        [ComVisible(true)]
        Pohledavka[] GetArray
        {
            get;
        }
        [ComVisible(true)]
        IEnumerator GetEnumerator();
        [ComVisible(true)]
        int Count
        {
            get;
        }
        [ComVisible(true)]
        void NaplnitNeuhrazeneKDatu(short rok, string idTypPohledavky, System.DateTime platnostKDatu, Business.PohledavkaSez.EnTrideniSeznamu trideni);
        /// <summary>
        /// The result crosses COM as a SAFEARRAY of VT_CY, so each variable symbol keeps the same
        /// Currency format the scalar decimals use.
        /// </summary>
        [ComVisible(true)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.SafeArray, SafeArraySubType = System.Runtime.InteropServices.VarEnum.VT_CY)]
        decimal[] GetSeznamVSPredpisuProTypPohledavky(short rok, int idTypPohledavky);
        /// <summary>
        /// Sorting takes PohledavkaSez.EnTrideni here but EnTrideniSeznamu in
        /// NaplnitNeuhrazeneKDatu, so the two calls are not interchangeable.
        /// </summary>
        [ComVisible(true)]
        void Naplnit([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal ico, short rok, System.DateTime platnostKDatu, short typPohledavkyId, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal varSymOd, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] decimal varSymDo, string jmenoDluznika, string typOcplatSeznam, Business.PohledavkaSez.EnTrideni sort);
        [ComVisible(true)]
        void DoCancel();
    }
}

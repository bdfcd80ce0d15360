/*
 * COM-visible holder of additional document data as XML elements, shaped like the general
 * additional-data contract.
 */
using System.Runtime.InteropServices;
using System.Xml;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItDoplnujiciDataDokument
    {
        /// <summary>
        /// Marshalled as a BSTR SAFEARRAY in both directions.
        /// </summary>
        XmlElement[] Any
        {
            [return: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_BSTR)]
            get;
            [param: MarshalAs(UnmanagedType.SafeArray, SafeArraySubType = VarEnum.VT_BSTR)]
            set;
        }
    }
}

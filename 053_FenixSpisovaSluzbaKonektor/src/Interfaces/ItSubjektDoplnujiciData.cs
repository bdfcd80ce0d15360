/*
 * COM-visible holder of additional subject data as XML elements.
 */
using System.Runtime.InteropServices;
using System.Xml;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItSubjektDoplnujiciData
    {
        /// <summary>
        /// Marshalled as a BSTR SAFEARRAY on both get and set.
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

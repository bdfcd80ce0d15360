/*
 * COM-visible holder of free-form additional data as XML elements.
 */
using System.Runtime.InteropServices;
using System.Xml;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItDoplnujiciData
    {
        /// <summary>
        /// Marshalled to COM as a SAFEARRAY declared with BSTR elements on both get and set.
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

/*
 * A COM-visible data holder that pairs a string with a 32-bit count; both are read-write
 * properties over private fields, with no validation.
 */
using System;
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.Cuzk
{
    [ComVisible(true)]
    [Guid("61217E29-DD67-4409-81EA-64E1E00D3AB6")]
    [ClassInterface(ClassInterfaceType.AutoDual)]
    public class CDatovyBlok
    {
        private String mZkratka;
        private Int32 mPocetZaznamu;
        public String Zkratka { get { return mZkratka; } set { mZkratka = value; } }
        public Int32 PocetZaznamu { get { return mPocetZaznamu; } set { mPocetZaznamu = value; } }
    }
}

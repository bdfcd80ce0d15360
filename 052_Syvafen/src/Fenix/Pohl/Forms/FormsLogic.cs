/*
 * Opens the frmPohledavkaStav dialog for a Pohledavka on behalf of a COM caller, optionally owned
 * by the caller's native window.
 */
using System;
using System.Runtime.InteropServices;
using System.Windows;
using System.Windows.Interop;
using Syvafen.Fenix.Pohl.Business;
using Syvafen.Fenix.Pohl.ComInterfaces;
using VBGUID = Microsoft.VisualBasic.ComClassAttribute;

namespace Syvafen.Fenix.Pohl.Forms
{
    [VBGUID("22CF74E9-F50F-4056-8B72-B2234D60FDAA", "BD2FBBC7-9C71-4F83-8D98-FF24081D5F29", "60AF77300-46E5-405F-BAD4-D6894550360D")]
    [ComDefaultInterface(typeof(IFormsLogic))]
    public class FormsLogic : IFormsLogic
    {
        public void PohledavkaStav(Pohledavka pohledavka, IntPtr hwndOwner)
        {
            var stav = new frmPohledavkaStav(pohledavka);
            // A zero handle means no owner; otherwise WindowInteropHelper ties the WPF window to
            // the native one so it stays above it, and ShowDialog blocks until the dialog closes.
            if (!hwndOwner.Equals(new IntPtr(0)))
            {
                WindowInteropHelper helper = new WindowInteropHelper(stav);
                helper.Owner = hwndOwner;
            }
            stav.ShowDialog();
        }
    }
}

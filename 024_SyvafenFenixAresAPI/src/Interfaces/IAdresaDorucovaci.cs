/*
 * Declares the COM default interface of AdresaDorucovaci, with its three address lines.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI.Interfaces
{
    [ComVisible(true)]
    public interface IAdresaDorucovaci
    {
        string radekAdresy1 { get; set; }
        string radekAdresy2 { get; set; }
        string radekAdresy3 { get; set; }
    }
}

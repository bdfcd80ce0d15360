/*
 * Declares the COM default interface of AresAPIFiltr, exposing the searched name.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI.Interfaces
{
    [ComVisible(true)]
    public interface IAresAPIFiltr
    {
        string obchodniJmeno { get; set; }
    }
}

/*
 * Declares the COM default interface of AngazovanaOsobaRzp; each member must have a matching
 * string property on that class, which implements it.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI.Interfaces
{
    [ComVisible(true)]
    public interface IAngazovanaOsobaRzp
    {
        string jmeno { get; set; }
        string prijmeni { get; set; }
        string titulPredJmenem { get; set; }
        string titulZaJmenem { get; set; }
        string datumNarozeni { get; set; }
        string platnostOd { get; set; }
        string platnostDo { get; set; }
        string statniObcanstvi { get; set; }
        string typAngazma { get; set; }

    }
}

/*
 * COM-visible address text split into eight fixed line fields, AdresaRadek1 to AdresaRadek8. There
 * is no collection, so a ninth line has nowhere to go.
 */
using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces
{
    [ComVisible(true)]
    public interface ItZasilkaInfoTextAdresy
    {
        string AdresaRadek1 { get; set; }
        string AdresaRadek2 { get; set; }
        string AdresaRadek3 { get; set; }
        string AdresaRadek4 { get; set; }
        string AdresaRadek5 { get; set; }
        string AdresaRadek6 { get; set; }
        string AdresaRadek7 { get; set; }
        string AdresaRadek8 { get; set; }
    }
}

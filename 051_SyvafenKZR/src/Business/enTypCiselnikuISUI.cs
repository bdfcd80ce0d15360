/*
 * Numbers the ISUI code-list types explicitly from 1 to 8, so their values do not depend on member
 * order.
 */
namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Typ číselníku ISUI.
    /// </summary>
    public enum enTypCiselnikuISUI
    {
        DruhKonstrukce = 1,
        PripojeniKanal = 2,
        PripojeniPlynu = 3,
        PripojeniVody = 4,
        VybaveniVytahem = 5,
        ZpusobVytapeni = 6,
        ZpusobVyuzitiObjektu = 7,
        TypStavebnihoObjektu = 8,
    }
}

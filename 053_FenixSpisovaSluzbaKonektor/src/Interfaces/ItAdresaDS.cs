using System.Runtime.InteropServices;

namespace Fenix.SpisovaSluzba.Konektor.Interfaces;

/// <summary>
/// Interface třídy pokrývající element adresaDS
/// </summary>
[ComVisible(true)]
public interface ItAdresaDS
{
    /// <summary>
    /// Identifikátor datové schránky datové schránky, která na něj bude provádět odesílání, 
    /// a to ve formátu 7 alfanumerických znaků. 
    /// Tento atribut je povinný u adresy pro odesílání a nebude uchováván u adresy pro doručení. 
    /// Může se jednat o nadřízený orgán orgánu veřejné moci, je-li jím doručováno do datové schránky ID = a9abaac, 
    /// tj. jedná se o nadřízenou datovou schránku.
    /// </summary>
    string IdDb { get; set; }

    /// <summary>
    /// Variabilní symbol rezortu.
    /// Tento atribut je nepovinný u adresy pro odesílání a nebude uchováván.
    /// </summary>
    string OrgUnit { get; set; }

    /// <summary>
    /// Celé číslo.
    /// Tento atribut je nepovinný u adresy pro odesílání a nebude uchováván.
    /// </summary>
    string OrgUnitNum { get; set; }
}

/*
 * Declares the COM default interface of Adresa, which implements it. Each member here must have a
 * property of the same name and type on Adresa.
 */
using System.Runtime.InteropServices;

namespace Syvafen.Fenix.AresAPI.Interfaces
{
    [ComVisible(true)]
    public interface IAdresa
    {
        /// <summary>
        /// These are the same names and types as on Adresa, so COM clients read exactly the values
        /// XmlSerializer wrote.
        /// </summary>
        int cisloDomovni { get; set; }
        int cisloOrientacni { get; set; }
        string cisloOrientacniPismeno { get; set; }
        int kodAdresnihoMista { get; set; }
        int kodCastiObce { get; set; }
        int kodKraje { get; set; }
        int kodMestskeCastiObvodu { get; set; }
        int kodMestskehoObvodu { get; set; }
        int kodObce { get; set; }
        int kodOkresu { get; set; }
        int kodSpravnihoObvodu { get; set; }
        string kodStatu { get; set; }
        int kodUlice { get; set; }
        string nazevCastiObce { get; set; }
        string nazevKraje { get; set; }
        string nazevMestskeCastiObvodu { get; set; }
        string nazevMestskehoObvodu { get; set; }
        string nazevObce { get; set; }
        string nazevOkresu { get; set; }
        string nazevSpravnihoObvodu { get; set; }
        string nazevStatu { get; set; }
        string nazevUlice { get; set; }
        int psc { get; set; }
        string textovaAdresa { get; set; }
    }
}

using System;
using System.Runtime.InteropServices;
using static Syvafen.Fenix.Pohl.Core.Spol;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    /// <summary>
    /// Pro komunikaci s E-Obec (EZOP)
    /// </summary>
    /// <version>1.0.0</version>
    public interface IPohlEObec
    {
        /// <summary>
        /// akronym aplikace - napr. ISKP
        /// </summary>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        string Aplikace { set; }

        /// <summary>
        /// jmeno prihlaseneho uztivatele
        /// </summary>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        string Uzivatel { set; }

        /// <summary>
        /// connectionString
        /// </summary>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        string GConnect { set; }

        /// <summary>
        /// pro predani priradeneho idDokumentu pro sablonu
        /// </summary>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        string IdDokumentuZeSpisovky { get; }

        /// <summary>
        /// pro predani priradeneho CJ pro sablonu
        /// </summary>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        string CisloJednaci { get; }

        /// <summary>
        /// zalozi rezervaci CJ a IdDokumentu v E-Obec
        /// </summary>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        void RezervujCisloJednaci(string aVec, string aSpisId, string aRezervovanoKym, DateTime aRezervovanoKdy,Int32 aIdDokumentuSylania,double aIcoMajitele);

        /// <summary>
        /// zrusi rezervaci
        /// </summary>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        void ZrusRezervaciCislaJednaciho(string aIdDokumentu);

        /// <summary>
        /// ulozi soubor do evidence
        /// </summary>
        /// <remarks>Pozn.: pro vypraveni a pohledavku vicero verzi pro ruzne typy
        /// vstupu :-)
        /// </remarks>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        void UlozSoubor(string aIdDokumentu, byte[] aData, string aJmenoSouboru, string aNazev, ref string aIdSouboru);
        
        /// <summary>
        /// ulozi soubor do evidence
        /// </summary>
        /// <remarks>Pozn.: pro vypraveni a pohledavku vicero verzi pro ruzne typy
        /// vstupu :-)
        /// </remarks>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        void UlozSoubor(string aIdDokumentu, string aData, string aJmenoSouboru, string aNazev, ref string aIdSouboru);
        
        /// <summary>
        /// zalozi id_adr a id_vyp v ezop advice
        /// </summary>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        void ZalozVypraveni(ref int aIdAdresaProSpisovku,ref string aVypraveniId);
        
        /// <summary>
        /// load datum doruceni
        /// </summary>
        /// <remarks>Pro potreby aplikace Pohledavky Pohl.Net</remarks>
        /// <version>1.0.0</version>
        [ComVisible(true)]
        void NactiDoruceni(string aIdDokumentuVEzopu, string aGuidPohybu, ref DateTime aDatumDoruceni, ref enZpusobDoruceniVeSpisovce aZpusobDoruceni);
    }
}

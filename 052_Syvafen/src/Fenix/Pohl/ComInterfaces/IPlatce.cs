using System;
using Syvafen.Fenix.Pohl.Business;

namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    /// <summary>
    /// Interface pro aplikační logiku Platce
    /// </summary>
    public interface IPlatce
    {
        /// <summary>
        /// Interní identifikátor platce (dlužníka) z Majetku
        /// </summary>
        int PlatceId { get; }
		
        /// <summary>
        /// Jméno dlužníka
        /// </summary>
        string JmenoDluznika { get; set; }

        /// <summary>
        /// Typ plátce ze Societ2k
        /// </summary>
        EnTypPlatce TypPlatce { get; set; }

        /// <summary>
        /// IČO nebo RČ dlužníka
        /// </summary>
        string CisloDluznika { get; set; }

        /// <summary>
        /// Datum narození dlužníka
        /// </summary>
        DateTime DatumNarozeni { get; set; }

        /// <summary>
        /// Příjmení dlužníka, bylo-li k dispozici, jinak prázdný textový řetězec
        /// </summary>
        string Prijmeni { get; set; }

        /// <summary>
        /// Křestní jméno dlužníka jde-li o fyzickou osobu,
        /// jinak Jméno plátce (právnické osoby), jinak Jméno_1 
        /// a v nejhorším při prázdném jméně /nejméně 1 Slovo/ Název obchodní firmy
        /// </summary>
        string Jmeno { get; set; }

        /// <summary>
        /// Identifikátor adresy plátce z Majetku na data z Mojestu
        /// </summary>
        int AdresaId { get; set; }
    }
}

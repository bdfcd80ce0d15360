/*
 * Enumerations naming the kinds of ORS records and the levels at which an item can be placed.
 * Several members are aliases that share another member's number.
 */
using Syvafen.Core.Data;

namespace Syvafen.ORS.Business
{
    public enum enOrsObjektTyp
    {
        Neurceno = 0,
        Adresa = 1,
        Areal = 2,
        Budova = 3,
        CastBudovy = 4,
        Funkce = 5,
        Mistnost = 6,
        OkruhPusobnosti = 7,
        OrganizacniJednotka = 8,
        PovereniPusobnosti = 9,
        Stanoviste = 10,
        Umisteni = 11,
        Uvazek = 12,
        Zamestnanec = 13,
        // Names the IDM client (007) uses.
        zamestnanec = Zamestnanec,
        organizacniJednotka = OrganizacniJednotka,
        funkce = Funkce,
    }

    public enum enUmisteni
    {
        Neumisteno = 0,
        Areal = 1,
        Budova = 2,
        CastBudovy = 3,
        Mistnost = 4,
        Stanoviste = 5,
        // Names the IDM client (007) uses.
        Nezarazeno = Neumisteno,
        /// <summary>
        /// Misnost compares equal to Mistnost; both are 4.
        /// </summary>
        Misnost = Mistnost
    }
}

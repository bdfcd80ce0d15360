using System.ComponentModel.DataAnnotations;
using System.Data.SqlClient;

using System.Transactions;

namespace Syvafen.Fenix.Spol
{
    /// <summary>
    /// Values are fixed integers; keep them unchanged, since stored or exchanged data may depend on
    /// the numbers.
    /// </summary>
    public enum enZpusobUhrady
    {
        /// <summary>
        /// Zero is the default value of an unset field.
        /// </summary>
        enZpusobPlatby_neurcen = 0,
        enZpusobPlatby_prevodem_z_BAN = 1,
        enZpusobPlatby_slozenkou_z_BAN = 2,
        enZpusobPlatby_pokladnou_z_POK = 3,
        enZpusobUhrady_SIPO_z_POH = 4,
        enZpusobUhrady_slozenkou_z_POH = 5,
        enZpusobUhrady_prevodem_z_POH = 6,
        enZpusobUhrady_pokladnou_z_POH = 7,

        // Names used by other versions of the callers: payments recorded from the bank, postal
        // orders and the cash desk (CUniServer, CUhradaPredpisu) ...
        Neurceno = enZpusobPlatby_neurcen,
        Tt_Banka = enZpusobPlatby_prevodem_z_BAN,
        Skupinovy = enZpusobPlatby_prevodem_z_BAN,
        Tt_Slozenka = enZpusobPlatby_slozenkou_z_BAN,
        Skupinovy_slozeny = enZpusobPlatby_slozenkou_z_BAN,
        Tt_Kasa = enZpusobPlatby_pokladnou_z_POK,
        Pokladna_prijem = enZpusobPlatby_pokladnou_z_POK,

        // ... and the ways an instalment was paid in the receivables module (CPohSplatka): stored
        // as a letter, B (bank transfer), S (postal order) or P (cash desk), with the turnover id
        // when it came from the bank or cash module, without it when recorded in POH.
        SipoB = enZpusobPlatby_prevodem_z_BAN,
        SipoS = enZpusobPlatby_slozenkou_z_BAN,
        SipoP = enZpusobPlatby_pokladnou_z_POK,
        PrevodemNaUcet = enZpusobUhrady_prevodem_z_POH,
        PrevodemKaznyBlok = enZpusobUhrady_slozenkou_z_POH,
        Poplatky = enZpusobUhrady_pokladnou_z_POH,
        Exekuce = 8,
    }
}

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
    }
}

/*
 * Result codes marked for data contract serialization, where Ok through Unfound take the implicit
 * values 0 to 4.
 */
namespace Syvafen.Fenix.Cuzk
{
    using System.Runtime.Serialization;
    using System.ServiceModel;
    public enum EnResultState
    {
        [EnumMember] Ok,
        [EnumMember] Warning,
        [EnumMember] AuthentizationError,
        [EnumMember] ValidationError,
        [EnumMember] Unfound,
        /// <summary>
        /// Negative, so it stays apart from the implicit 0 to 4.
        /// </summary>
        [EnumMember] UnspeciffiedError = (-1),
        [EnumMember] Undefined = 99
    }
}

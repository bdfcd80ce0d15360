/*
 * Defines the house-number types as a data contract enum that serializes each member as its
 * numeric code in string form.
 */
using System.Runtime.Serialization;

namespace Syvafen.KZR.Business
{
    /// <summary>
    /// Typ čísla domovního.
    /// </summary>
    [DataContract]
    public enum EnTypCislaDomovniho
    {
        [EnumMember(Value = "1")]
        BudovaCP = 1,
        [EnumMember(Value = "2")]
        BudovaCE = 2,
        [EnumMember(Value = "3")]
        BudovaBezCPCE = 3,
        [EnumMember(Value = "4")]
        RozestavenaBudova = 4,
        /// <summary>
        /// No member has code 5, so a serialized "5" matches no value.
        /// </summary>
        [EnumMember(Value = "6")]
        VodniDilo = 6,
    }
}

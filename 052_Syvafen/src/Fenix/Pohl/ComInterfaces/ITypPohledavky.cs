/*
 * Property-only contract for a Pohledavka type record: every member can be read and written, most
 * are short codes, and TypPohledavkyId serves as its id. None of its members carry ComVisible, and
 * only Ico has a marshalling rule, crossing COM as Currency.
 */
namespace Syvafen.Fenix.Pohl.ComInterfaces
{
    public interface ITypPohledavky
    {
        short TypPohledavkyId { get; set; }

        decimal Ico
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)] get; [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Currency)]set;
        }
        string TxtTypPoh { get; set; }
        short ZkratkaPohledavky { get; set; }
        short SablPre { get; set; }
        short SablSpl { get; set; }
        short SablPokSpl { get; set; }
        short SablPokVSpl { get; set; }
        short SablUpust { get; set; }
        short SablPrepl { get; set; }
        short SumTyp { get; set; }
        short RokBezny { get; set; }
        int UcMaj { get; set; }
        short KSPoh { get; set; }
        short IsPopl { get; set; }
        short EvidencniTyp { get; set; }
        short MaxGenup { get; set; }
        short IsSpoplat { get; set; }
        short PorizZu { get; set; }
        /// <summary>
        /// platbaRC here and txtPk below begin in lowercase, unlike the other members, and C#
        /// callers must use that exact casing.
        /// </summary>
        short platbaRC { get; set; }
        short KonstrVs { get; set; }
        short PkSym { get; set; }
        short TiskSym { get; set; }
        string txtPk { get; set; }
        short NastSSymb { get; set; }
        string KodPopl { get; set; }
        short UctoPredp { get; set; }
        short UctoRPlat { get; set; }
        short SablZvyseni { get; set; }
        short Stav { get; set; }
    }

}

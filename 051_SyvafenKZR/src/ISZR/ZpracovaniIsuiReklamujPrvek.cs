/*
 * Declares ZpracovaniIsuiReklamujPrvek, an internal class with no members.
 */
namespace Syvafen.KZR.ISZR
{
    internal class ZpracovaniIsuiReklamujPrvek
    {
    }

}

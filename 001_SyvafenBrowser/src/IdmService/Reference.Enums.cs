// Enums of the IDM service (009 IAuthService, 022 Syvafen.IDM.Business) that the generated proxy uses and does not hold.
namespace Syvafen.Browser.IdmService
{
    [System.Runtime.Serialization.DataContractAttribute(Name = "enStavAutentizace", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")]
    public enum enStavAutentizace : short
    {
        [System.Runtime.Serialization.EnumMemberAttribute()]
        UspesnePrihlaseni = 1,
        [System.Runtime.Serialization.EnumMemberAttribute()]
        NeniOpravneniAis = 2,
        [System.Runtime.Serialization.EnumMemberAttribute()]
        NeuspesnePrihlaseni = 3,
    }

    [System.Runtime.Serialization.DataContractAttribute(Name = "enTypPristupu", Namespace = "http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")]
    public enum enTypPristupu : short
    {
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Cteni = 0,
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Zapis = 1,
    }
}

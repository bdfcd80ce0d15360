Option Strict On
Option Explicit On


Namespace srIdm
    
    ''' <summary>
    ''' Error codes returned by the user-administration operations. DataContractSerializer sends
    ''' enum members by name, not by number. Renaming a member breaks reading replies, and a member
    ''' name the service sends that is not listed here makes deserialization fail.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="EnFenix1Chyba", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")>  _
    Friend Enum EnFenix1Chyba
        
        ''' <summary>
        ''' Zero is the default value of this enum, so a kodChyby variable that has not yet been
        ''' filled from a reply already reads as BezChyby; local code cannot tell the two cases
        ''' apart by value alone.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        BezChyby = 0
        
        ''' <summary>
        ''' Members 1 and 2 are followed by a jump to 10, so codes 3 to 9 are unused; a numeric
        ''' range test over these codes must allow for that gap.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NepredanaHodnotaLogin = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NepredanaHodnotaHeslo = 2
        
        ''' <summary>
        ''' From here the codes run one by one from 10 up to 17, break at 18 and go on from 19 to
        ''' 31.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UzivatelExistuje = 10
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UzivatelNeexistuje = 11
        
        ''' <summary>
        ''' Only the name is read from the reply, so the number 12 matters only to local code. The
        ''' service may number this member differently and the reply is still read correctly, as
        ''' long as the name agrees.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ChybaVykonaniSqlPrikazu = 12
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NelzeZiskatMaxId = 13
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ZapnutaAutentizacePrazdneHeslo = 14
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        HesloKratsiNez4Znaky = 15
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        HesloNelzeUlozit = 16
        
        ''' <summary>
        ''' Cast to Integer this member gives 17, and the next member gives 19. Code that loops over
        ''' consecutive values will meet 18, which is not a member.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        IdUzivateleJeNula = 17
        
        ''' <summary>
        ''' The numbering skips 18. The numbers do not travel over the wire, but local code may
        ''' compare them, so existing values should stay as they are.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        IdAplikaceJeNula = 19
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        IdRoleJeNula = 20
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        AplikaceNenalezenaPodleId = 21
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UzivatelNenalezenPodleId = 22
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        RoleAplikaceNenalezenaPodleId = 23
        
        ''' <summary>
        ''' NenalezenaPolozkaProDomenu (24) and PolozkaProDomenuNeniUnikatni (25) are two separate
        ''' failures for the same lookup, so a caller that handles one of them should decide about
        ''' the other as well.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NenalezenaPolozkaProDomenu = 24
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        PolozkaProDomenuNeniUnikatni = 25
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UzivatelMaAplikaci = 26
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UzivatelNemaAplikaci = 27
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UzivatelJeVRoli = 28
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UzivatelNeniZarazenVRoli = 29
        
        ''' <summary>
        ''' Values 26 to 29 come in pairs where each pair names two opposite states. Each value maps
        ''' to its own name, so a check for one member does not cover its partner.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        TabulkaMajiteluJePrazdna = 30
        
        ''' <summary>
        ''' This is the highest value. A member added after it without an explicit value would take
        ''' 32, one more than this one, but only its name has to agree with the service.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ChybaMetodyPrirazeniVsemIcoMajitele = 31
    End Enum
    
    ''' <summary>
    ''' Contract for login, authorisation and user administration. Action and ReplyAction must match
    ''' the service exactly. ConfigurationName must match the contract attribute of an endpoint in
    ''' the configuration file, or no endpoint is found for it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0"),  _
     System.ServiceModel.ServiceContractAttribute([Namespace]:="http://assecosolutions.eu/IDM", ConfigurationName:="srIdm.IAuthService")>  _
    Friend Interface IAuthService
        
        ''' <summary>
        ''' Parameter names become element names in the SOAP message. KodAis and every other
        ''' parameter must keep their exact spelling and case.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/ZjistiPouzitiLokalnihoUlozisteROB", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/ZjistiPouzitiLokalnihoUlozisteROBResponse")>  _
        Function ZjistiPouzitiLokalnihoUlozisteROB(ByVal KodAis As Integer, ByVal prihlasovaciToken As Syvafen.KzrCom.srIdm.PrihlasovaciToken) As Boolean
        
        ''' <summary>
        ''' This has the same shape as the ROB variant above: an Integer and a token in, a Boolean
        ''' out. Only the operation name and the two Action strings differ, so a new operation
        ''' copied from it must change both Action and ReplyAction.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/ZjistiPouzitiLokalnihoUlozisteROS", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/ZjistiPouzitiLokalnihoUlozisteROSResponse")>  _
        Function ZjistiPouzitiLokalnihoUlozisteROS(ByVal KodAis As Integer, ByVal prihlasovaciToken As Syvafen.KzrCom.srIdm.PrihlasovaciToken) As Boolean
        
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/ZjistiPouzitiLokalnihoUlozisteRUIAN", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/ZjistiPouzitiLokalnihoUlozisteRUIANResponse")>  _
        Function ZjistiPouzitiLokalnihoUlozisteRUIAN(ByVal KodAis As Integer, ByVal prihlasovaciToken As Syvafen.KzrCom.srIdm.PrihlasovaciToken) As Boolean
        
        ''' <summary>
        ''' The returned PrihlasovaciToken is the same type that AutorizaceOpravneni,
        ''' DejStavSluzebISZR and the three ZjistiPouziti operations take as their prihlasovaciToken
        ''' argument.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/AutentizacePodleActiveDir", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/AutentizacePodleActiveDirResponse")>  _
        Function AutentizacePodleActiveDir(ByVal Domena As String, ByVal DomenovyLogin As String, ByVal KodAis As Integer) As Syvafen.KzrCom.srIdm.PrihlasovaciToken
        
        ''' <summary>
        ''' The password is passed as a plain String and goes into the SOAP body as an element. How
        ''' it is protected in transit depends on the binding configured for the endpoint.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/AutentizacePodleJmenaHesla", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/AutentizacePodleJmenaHeslaResponse")>  _
        Function AutentizacePodleJmenaHesla(ByVal PrihlasovaciJmeno As String, ByVal PrihlasovaciHeslo As String, ByVal KodAis As Integer) As Syvafen.KzrCom.srIdm.PrihlasovaciToken
        
        ''' <summary>
        ''' registr and typPristupu are sent as enum member names.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/AutorizaceOpravneni", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/AutorizaceOpravneniResponse")>  _
        Function AutorizaceOpravneni(ByVal prihlasovaciToken As Syvafen.KzrCom.srIdm.PrihlasovaciToken, ByVal registr As Syvafen.KzrCom.srIdm.enRegistr, ByVal typPristupu As Syvafen.KzrCom.srIdm.enTypPristupu, ByVal KodAplikace As String, ByVal KodAgenda As String, ByVal KodCinnosti As String, ByVal DuvodUcelPristupu As String) As Syvafen.KzrCom.srIdm.AutorizacniToken
        
        ''' <summary>
        ''' Renaming subsytem changes the element name in the message, and the service then no
        ''' longer matches it to its parameter.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/JeOpravnenProSubsystem", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/JeOpravnenProSubsystemResponse")>  _
        Function JeOpravnenProSubsystem(ByVal domena As String, ByVal domenovyLogin As String, ByVal subsytem As String) As Boolean
        
        ''' <summary>
        ''' This extends JeOpravnenProSubsystem with an application argument. The parameter keeps
        ''' the spelling subsytem for the same reason given there, and application must also keep
        ''' its exact name.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/JeOpravnenProAplikaci", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/JeOpravnenProAplikaciResponse")>  _
        Function JeOpravnenProAplikaci(ByVal domena As String, ByVal domenovyLogin As String, ByVal subsytem As String, ByVal application As String) As Boolean
        
        ''' <summary>
        ''' Here kodAgenda and kodCinnost begin lower-case, while AutorizaceOpravneni uses KodAgenda
        ''' and KodCinnosti. Each spelling has to match its own operation, so the two cannot be made
        ''' uniform.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/DejStavSluzebISZR", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/DejStavSluzebISZRResponse")>  _
        Function DejStavSluzebISZR(ByVal prihlasovaciToken As Syvafen.KzrCom.srIdm.PrihlasovaciToken, ByVal kodAgenda As String, ByVal kodCinnost As String) As Syvafen.KzrCom.srIdm.ISZRStatus
        
        ''' <summary>
        ''' No login token is sent with this call.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/ServiceInfo", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/ServiceInfoResponse")>  _
        Function ServiceInfo() As Syvafen.KzrCom.srIdm.ServiceInfoStatus
        
        ''' <summary>
        ''' It takes the same Integer user id as the administrative operations below. A nil array in
        ''' the reply is read as Nothing rather than as an empty array, so callers should check for
        ''' both.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/UzivatelAplikaceRole", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/UzivatelAplikaceRoleResponse")>  _
        Function UzivatelAplikaceRole(ByVal idUzivatel As Integer) As Syvafen.KzrCom.srIdm.Fenix1UzivatelAplikaceRole()
        
        ''' <summary>
        ''' Like ServiceInfo, this takes no arguments and no login token. It returns an array that
        ''' is subject to the same Nothing-versus-empty check.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/SeznamUzivatelu", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/SeznamUzivateluResponse")>  _
        Function SeznamUzivatelu() As Syvafen.KzrCom.srIdm.Fenix1LoginUzivatel()
        
        ''' <summary>
        ''' The ids in the returned items are the kind of value that SeznamRoliAplikace and the
        ''' UzivatelPriraditAplikaci family take as idAplikace.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/SeznamAplikaci", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/SeznamAplikaciResponse")>  _
        Function SeznamAplikaci() As Syvafen.KzrCom.srIdm.Fenix1AplikaceInfo()
        
        ''' <summary>
        ''' The roles come back per application id, so the idRole passed to
        ''' UzivatelPriraditAplikacniRoli is paired here with the idAplikace it was listed under.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/SeznamRoliAplikace", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/SeznamRoliAplikaceResponse")>  _
        Function SeznamRoliAplikace(ByVal idAplikace As Integer) As Syvafen.KzrCom.srIdm.Fenix1RoleAplikace()
        
        ''' <summary>
        ''' It takes only a domain string and returns a Boolean with no kodChyby. A False result
        ''' therefore carries no reason, unlike the operations that follow.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/ZapnoutAdAutentizaci", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/ZapnoutAdAutentizaciResponse")>  _
        Function ZapnoutAdAutentizaci(ByVal domena As String) As Boolean
        
        ''' <summary>
        ''' kodChyby is output only: its value comes from the reply and replaces anything set before
        ''' the call. The same holds for the administrative operations below.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/UzivatelZalozit", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/UzivatelZalozitResponse")>  _
        Function UzivatelZalozit(<System.Runtime.InteropServices.OutAttribute()> ByRef kodChyby As Syvafen.KzrCom.srIdm.EnFenix1Chyba, ByVal login As String, ByVal heslo As String, ByVal popis As String) As Integer
        
        ''' <summary>
        ''' The Boolean result and kodChyby both come from the same reply. A caller can read the
        ''' error name from kodChyby when the result is False.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/UzivatelSmazat", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/UzivatelSmazatResponse")>  _
        Function UzivatelSmazat(<System.Runtime.InteropServices.OutAttribute()> ByRef kodChyby As Syvafen.KzrCom.srIdm.EnFenix1Chyba, ByVal idUzivatel As Integer) As Boolean
        
        ''' <summary>
        ''' UzivatelPriraditAplikaci and UzivatelOdebratAplikaci take the same pair of ids and
        ''' differ only in direction. Their EnFenix1Chyba codes include UzivatelMaAplikaci and
        ''' UzivatelNemaAplikaci for the two states of that pair.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/UzivatelPriraditAplikaci", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/UzivatelPriraditAplikaciResponse")>  _
        Function UzivatelPriraditAplikaci(<System.Runtime.InteropServices.OutAttribute()> ByRef kodChyby As Syvafen.KzrCom.srIdm.EnFenix1Chyba, ByVal idUzivatel As Integer, ByVal idAplikace As Integer) As Boolean
        
        ''' <summary>
        ''' As with the other out parameters, the value passed in for kodChyby is not sent, so
        ''' setting it before the call has no effect on the request.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/UzivatelOdebratAplikaci", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/UzivatelOdebratAplikaciResponse")>  _
        Function UzivatelOdebratAplikaci(<System.Runtime.InteropServices.OutAttribute()> ByRef kodChyby As Syvafen.KzrCom.srIdm.EnFenix1Chyba, ByVal idUzivatel As Integer, ByVal idAplikace As Integer) As Boolean
        
        ''' <summary>
        ''' Three ids are needed because a role is addressed together with the user and the
        ''' application it belongs to. The same three are passed to UzivatelOdebratAplikacniRoli to
        ''' undo the assignment.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/UzivatelPriraditAplikacniRoli", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/UzivatelPriraditAplikacniRoliResponse")>  _
        Function UzivatelPriraditAplikacniRoli(<System.Runtime.InteropServices.OutAttribute()> ByRef kodChyby As Syvafen.KzrCom.srIdm.EnFenix1Chyba, ByVal idUzivatel As Integer, ByVal idAplikace As Integer, ByVal idRole As Integer) As Boolean
        
        ''' <summary>
        ''' The codes UzivatelJeVRoli and UzivatelNeniZarazenVRoli in EnFenix1Chyba describe the two
        ''' states that this operation and the one above work on.
        ''' </summary>
        <System.ServiceModel.OperationContractAttribute(Action:="http://assecosolutions.eu/IDM/IAuthService/UzivatelOdebratAplikacniRoli", ReplyAction:="http://assecosolutions.eu/IDM/IAuthService/UzivatelOdebratAplikacniRoliResponse")>  _
        Function UzivatelOdebratAplikacniRoli(<System.Runtime.InteropServices.OutAttribute()> ByRef kodChyby As Syvafen.KzrCom.srIdm.EnFenix1Chyba, ByVal idUzivatel As Integer, ByVal idAplikace As Integer, ByVal idRole As Integer) As Boolean
    End Interface
    
    ''' <summary>
    ''' The underlying type is Short, but members travel by name, so names must stay exactly as the
    ''' service spells them.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="enRegistr", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")>  _
    Friend Enum enRegistr As Short
        
        ''' <summary>
        ''' ROB, ROS and RUIAN match the suffixes of the three ZjistiPouziti operations. Those
        ''' operations are separate calls, however, and none of them takes this enum.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ROB = 1
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        ROS = 2
        
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        RUIAN = 3
        
        ''' <summary>
        ''' RPP and AISEO have no matching ZjistiPouzitiLokalnihoUloziste operation. They appear
        ''' only through the registr argument of AutorizaceOpravneni.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        RPP = 4
        
        ''' <summary>
        ''' No member has the value 0, so an enRegistr variable left at its default holds a value
        ''' with no name. DataContractSerializer then cannot write it, and a call passing it fails
        ''' before it is sent.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        AISEO = 5
    End Enum
    
    ''' <summary>
    ''' Declared in descending order, but every value is explicit, so reordering the members changes
    ''' nothing. Renaming one breaks deserialization of authentication replies.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0"),  _
     System.Runtime.Serialization.DataContractAttribute(Name:="enStavAutentizace", [Namespace]:="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")>  _
    Friend Enum enStavAutentizace As Short
        
        ''' <summary>
        ''' No member is 0 here either, so a default enStavAutentizace matches no named member.
        ''' Local code that tests for success must compare with UspesnePrihlaseni rather than test
        ''' for zero.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NeuspesnePrihlaseni = 3
        
        ''' <summary>
        ''' The value 2 lies between success and failed login. A check such as value &gt; 1
        ''' therefore treats both NeniOpravneniAis and NeuspesnePrihlaseni as failures.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        NeniOpravneniAis = 2
        
        ''' <summary>
        ''' UspesnePrihlaseni is the only success state and has the lowest value, 1. Every other
        ''' member of this enum describes a refused login.
        ''' </summary>
        <System.Runtime.Serialization.EnumMemberAttribute()>  _
        UspesnePrihlaseni = 1
    End Enum
End Namespace

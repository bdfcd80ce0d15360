// Service contract and enums of the IDM web service (009 IAuthService) that this client proxy uses but
// did not hold; written after the fuller proxy of the same contract in 001 and 022's enums.
#pragma warning disable 1591

namespace Syvafen.SingleSignOn.IdmService {
    /// <summary>
    /// Stav ověření uživatele
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="enStavAutentizace", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")]
    internal enum enStavAutentizace : short
    {
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        UspesnePrihlaseni = 1,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        NeuspesnePrihlaseni = 3,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        NeniOpravneniAis = 2,
    }
    
    /// <summary>
    /// Určuje stavy jednotlivých typů oprávnění
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="enStavAutorizace", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")]
    internal enum enStavAutorizace : short
    {
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        OK = 1,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        OpravneniNenalezeno = 2,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        NepristupnaAplikaceProAIS = 3,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        NeniOpravneniProAgendu = 4,
    }
    
    /// <summary>
    /// Výčet typů plných registrů
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="enRegistr", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")]
    internal enum enRegistr : short
    {
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        ROB = 1,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        ROS = 2,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        RUIAN = 3,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        RPP = 4,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        AISEO = 5,
    }
    
    /// <summary>
    /// Typ přístupu k registru
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Runtime.Serialization", "4.0.0.0")]
    [System.Runtime.Serialization.DataContractAttribute(Name="enTypPristupu", Namespace="http://schemas.datacontract.org/2004/07/Syvafen.IDM.Business")]
    internal enum enTypPristupu : short
    {
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Cteni = 0,
        
        [System.Runtime.Serialization.EnumMemberAttribute()]
        Zapis = 1,
    }
    
    /// <summary>
    /// Definice WCF služby se všemi požadovanými operacemi
    /// </summary>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    [System.ServiceModel.ServiceContractAttribute(Namespace="http://assecosolutions.eu/IDM", ConfigurationName="IdmService.IAuthService")]
    internal interface IAuthService {
        
        /// <summary>
        /// Ověření, zda se jedná o lokální ukladání do ROB
        /// </summary>
        /// <param name="KodAis">Kód ISU v IDM</param>
        /// <param name="prihlasovaciToken">Prihlasovaci Token</param>
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/IDM/IAuthService/ZjistiPouzitiLokalnihoUlozisteROB", ReplyAction="http://assecosolutions.eu/IDM/IAuthService/ZjistiPouzitiLokalnihoUlozisteROBRespons" +
            "e")]
        bool ZjistiPouzitiLokalnihoUlozisteROB(int KodAis, PrihlasovaciToken prihlasovaciToken);
        
        /// <summary>
        /// Ověření, zda se jedná o lokální ukladání do ROS
        /// </summary>
        /// <param name="KodAis">Kód ISU v IDM</param>
        /// <param name="prihlasovaciToken">Prihlasovaci Token</param>
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/IDM/IAuthService/ZjistiPouzitiLokalnihoUlozisteROS", ReplyAction="http://assecosolutions.eu/IDM/IAuthService/ZjistiPouzitiLokalnihoUlozisteROSRespons" +
            "e")]
        bool ZjistiPouzitiLokalnihoUlozisteROS(int KodAis, PrihlasovaciToken prihlasovaciToken);
        
        /// <summary>
        /// Ověření, zda se jedná o lokální ukladání do RUIAN
        /// </summary>
        /// <param name="KodAis">Kód ISU v IDM</param>
        /// <param name="prihlasovaciToken">Prihlasovaci Token</param>
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/IDM/IAuthService/ZjistiPouzitiLokalnihoUlozisteRUIAN", ReplyAction="http://assecosolutions.eu/IDM/IAuthService/ZjistiPouzitiLokalnihoUlozisteRUIANRespo" +
            "nse")]
        bool ZjistiPouzitiLokalnihoUlozisteRUIAN(int KodAis, PrihlasovaciToken prihlasovaciToken);
        
        /// <summary>
        /// Ověření uživatele z active directory
        /// </summary>
        /// <param name="Domena">Doména</param>
        /// <param name="DomenovyLogin">Doménový login</param>
        /// <param name="KodAis">Kód ISU v IDM</param>
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/IDM/IAuthService/AutentizacePodleActiveDir", ReplyAction="http://assecosolutions.eu/IDM/IAuthService/AutentizacePodleActiveDirRespon" +
            "se")]
        PrihlasovaciToken AutentizacePodleActiveDir(string Domena, string DomenovyLogin, int KodAis);
        
        /// <summary>
        /// Ověření uživatele z jména a hesla
        /// </summary>
        /// <param name="PrihlasovaciJmeno">Přihlašovací jméno</param>
        /// <param name="PrihlasovaciHeslo">Přihlašovaci Heslo</param>
        /// <param name="KodAis">Kód ISU v IDM</param>
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/IDM/IAuthService/AutentizacePodleJmenaHesla", ReplyAction="http://assecosolutions.eu/IDM/IAuthService/AutentizacePodleJmenaHeslaRespons" +
            "e")]
        PrihlasovaciToken AutentizacePodleJmenaHesla(string PrihlasovaciJmeno, string PrihlasovaciHeslo, int KodAis);
        
        /// <summary>
        /// Otevření autorizace
        /// </summary>
        /// <param name="prihlasovaciToken">Přihlášený uživatel</param>
        /// <param name="registr">Plný registr</param>
        /// <param name="typPristupu">Typ přístupu</param>
        /// <param name="KodAplikace">Identifikace Aplikace požadující ověření autorizace</param>
        /// <param name="KodAgenda">Identifikace AGENDA v IDM</param>
        /// <param name="KodCinnosti">Identifikace činnosti</param>
        /// <param name="DuvodUcelPristupu">Důvod přístupu k reg. osobám</param>
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/IDM/IAuthService/AutorizaceOpravneni", ReplyAction="http://assecosolutions.eu/IDM/IAuthService/AutorizaceOpravneniResponse")]
        AutorizacniToken AutorizaceOpravneni(PrihlasovaciToken prihlasovaciToken, enRegistr registr, enTypPristupu typPristupu, string KodAplikace, string KodAgenda, string KodCinnosti, string DuvodUcelPristupu);
        
        /// <summary>
        /// Ověření zda má uživatel právo na daný subsystém
        /// </summary>
        /// <param name="domena">DOména</param>
        /// <param name="domenovyLogin">Doménový login</param>
        /// <param name="subsytem">Identifikace požadovaného subsystému</param>
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/IDM/IAuthService/JeOpravnenProSubsystem", ReplyAction="http://assecosolutions.eu/IDM/IAuthService/JeOpravnenProSubsystemResponse")]
        bool JeOpravnenProSubsystem(string domena, string domenovyLogin, string subsytem);
        
        /// <summary>
        /// Ověření zda má uživatel právo dané jeho roli pro danou aplikaci v daném subsystému
        /// </summary>
        /// <param name="domena">Doména</param>
        /// <param name="domenovyLogin">Doménový login</param>
        /// <param name="subsytem">Identifikace požadovaného subsystému</param>
        /// <param name="application">Identifikace požadované aplikace</param>
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/IDM/IAuthService/JeOpravnenProAplikaci", ReplyAction="http://assecosolutions.eu/IDM/IAuthService/JeOpravnenProAplikaciResponse")]
        bool JeOpravnenProAplikaci(string domena, string domenovyLogin, string subsytem, string application);
        
        [System.ServiceModel.OperationContractAttribute(Action="http://assecosolutions.eu/IDM/IAuthService/ServiceInfo", ReplyAction="http://assecosolutions.eu/IDM/IAuthService/ServiceInfoResponse")]
        ServiceInfoStatus ServiceInfo();
    }
}

#pragma warning restore 1591

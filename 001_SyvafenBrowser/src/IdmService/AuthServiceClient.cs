namespace Syvafen.Browser.IdmService {
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class AuthServiceClient : System.ServiceModel.ClientBase<IAuthService>, Syvafen.Browser.IdmService.IAuthService {
        
        public AuthServiceClient() {
        }
        
        public AuthServiceClient(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public AuthServiceClient(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public AuthServiceClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public AuthServiceClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        public bool ZjistiPouzitiLokalnihoUlozisteROB(int KodAis, Syvafen.Browser.IdmService.PrihlasovaciToken prihlasovaciToken) {
            return base.Channel.ZjistiPouzitiLokalnihoUlozisteROB(KodAis, prihlasovaciToken);
        }
        
        public bool ZjistiPouzitiLokalnihoUlozisteROS(int KodAis, Syvafen.Browser.IdmService.PrihlasovaciToken prihlasovaciToken) {
            return base.Channel.ZjistiPouzitiLokalnihoUlozisteROS(KodAis, prihlasovaciToken);
        }
        
        public bool ZjistiPouzitiLokalnihoUlozisteRUIAN(int KodAis, Syvafen.Browser.IdmService.PrihlasovaciToken prihlasovaciToken) {
            return base.Channel.ZjistiPouzitiLokalnihoUlozisteRUIAN(KodAis, prihlasovaciToken);
        }
        
        public Syvafen.Browser.IdmService.PrihlasovaciToken AutentizacePodleActiveDir(string Domena, string DomenovyLogin, int KodAis) {
            return base.Channel.AutentizacePodleActiveDir(Domena, DomenovyLogin, KodAis);
        }
        
        public Syvafen.Browser.IdmService.PrihlasovaciToken AutentizacePodleJmenaHesla(string PrihlasovaciJmeno, string PrihlasovaciHeslo, int KodAis) {
            return base.Channel.AutentizacePodleJmenaHesla(PrihlasovaciJmeno, PrihlasovaciHeslo, KodAis);
        }
        
        public Syvafen.Browser.IdmService.AutorizacniToken AutorizaceOpravneni(Syvafen.Browser.IdmService.PrihlasovaciToken prihlasovaciToken, Syvafen.Browser.IdmService.enRegistr registr, Syvafen.Browser.IdmService.enTypPristupu typPristupu, string KodAplikace, string KodAgenda, string KodCinnosti, string DuvodUcelPristupu) {
            return base.Channel.AutorizaceOpravneni(prihlasovaciToken, registr, typPristupu, KodAplikace, KodAgenda, KodCinnosti, DuvodUcelPristupu);
        }
        
        public bool JeOpravnenProSubsystem(string domena, string domenovyLogin, string subsytem) {
            return base.Channel.JeOpravnenProSubsystem(domena, domenovyLogin, subsytem);
        }
        
        public bool JeOpravnenProAplikaci(string domena, string domenovyLogin, string subsytem, string application) {
            return base.Channel.JeOpravnenProAplikaci(domena, domenovyLogin, subsytem, application);
        }
        
        public Syvafen.Browser.IdmService.ISZRStatus DejStavSluzebISZR(Syvafen.Browser.IdmService.PrihlasovaciToken prihlasovaciToken, string kodAgenda, string kodCinnost) {
            return base.Channel.DejStavSluzebISZR(prihlasovaciToken, kodAgenda, kodCinnost);
        }
        
        public Syvafen.Browser.IdmService.ServiceInfoStatus ServiceInfo() {
            return base.Channel.ServiceInfo();
        }
    }
}

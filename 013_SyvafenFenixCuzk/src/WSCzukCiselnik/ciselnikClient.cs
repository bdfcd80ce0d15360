namespace Syvafen.Fenix.Cuzk.WSCzukCiselnik {
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class ciselnikClient : System.ServiceModel.ClientBase<Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik>, Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik {
        public ciselnikClient() {
        }
        
        public ciselnikClient(string endpointConfigurationName) : 
                base(endpointConfigurationName) {
        }
        
        public ciselnikClient(string endpointConfigurationName, string remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public ciselnikClient(string endpointConfigurationName, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(endpointConfigurationName, remoteAddress) {
        }
        
        public ciselnikClient(System.ServiceModel.Channels.Binding binding, System.ServiceModel.EndpointAddress remoteAddress) : 
                base(binding, remoteAddress) {
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamCiselnikuResponse WSCzukCiselnik.ciselnik.seznamCiselniku(WSCzukCiselnik.seznamCiselnikuRequest request) {
            return base.Channel.seznamCiselniku(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamCiselnikuResponseType seznamCiselniku(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamCiselnikuRequestType SeznamCiselnikuRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamCiselnikuRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamCiselnikuRequest();
            inValue.SeznamCiselnikuRequest1 = SeznamCiselnikuRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamCiselnikuResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamCiselniku(inValue);
            return retVal.SeznamCiselnikuResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamCastiObciResponse WSCzukCiselnik.ciselnik.seznamCastiObci(WSCzukCiselnik.seznamCastiObciRequest request) {
            return base.Channel.seznamCastiObci(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamCastiObciResponseType seznamCastiObci(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamCastiObciRequestType SeznamCastiObciRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamCastiObciRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamCastiObciRequest();
            inValue.SeznamCastiObciRequest1 = SeznamCastiObciRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamCastiObciResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamCastiObci(inValue);
            return retVal.SeznamCastiObciResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamCislovaniParcelResponse WSCzukCiselnik.ciselnik.seznamCislovaniParcel(WSCzukCiselnik.seznamCislovaniParcelRequest request) {
            return base.Channel.seznamCislovaniParcel(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamCislovaniParcelResponseType seznamCislovaniParcel(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamCislovaniParcelRequestType SeznamCislovaniParcelRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamCislovaniParcelRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamCislovaniParcelRequest();
            inValue.SeznamCislovaniParcelRequest1 = SeznamCislovaniParcelRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamCislovaniParcelResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamCislovaniParcel(inValue);
            return retVal.SeznamCislovaniParcelResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamDruhuPozemkuResponse WSCzukCiselnik.ciselnik.seznamDruhuPozemku(WSCzukCiselnik.seznamDruhuPozemkuRequest request) {
            return base.Channel.seznamDruhuPozemku(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamDruhuPozemkuResponseType seznamDruhuPozemku(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamDruhuPozemkuRequestType SeznamDruhuPozemkuRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamDruhuPozemkuRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamDruhuPozemkuRequest();
            inValue.SeznamDruhuPozemkuRequest1 = SeznamDruhuPozemkuRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamDruhuPozemkuResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamDruhuPozemku(inValue);
            return retVal.SeznamDruhuPozemkuResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamHistKUResponse WSCzukCiselnik.ciselnik.seznamHistKU(WSCzukCiselnik.seznamHistKURequest request) {
            return base.Channel.seznamHistKU(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamHistKUResponseType seznamHistKU(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamHistKURequestType SeznamHistKURequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamHistKURequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamHistKURequest();
            inValue.SeznamHistKURequest1 = SeznamHistKURequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamHistKUResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamHistKU(inValue);
            return retVal.SeznamHistKUResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamZpravResponse WSCzukCiselnik.ciselnik.seznamZprav(WSCzukCiselnik.seznamZpravRequest request) {
            return base.Channel.seznamZprav(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamZpravResponseType seznamZprav(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamZpravRequestType SeznamZpravRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamZpravRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamZpravRequest();
            inValue.SeznamZpravRequest1 = SeznamZpravRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamZpravResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamZprav(inValue);
            return retVal.SeznamZpravResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamKrajuResponse WSCzukCiselnik.ciselnik.seznamKraju(WSCzukCiselnik.seznamKrajuRequest request) {
            return base.Channel.seznamKraju(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamKrajuResponseType seznamKraju(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamKrajuRequestType SeznamKrajuRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamKrajuRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamKrajuRequest();
            inValue.SeznamKrajuRequest1 = SeznamKrajuRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamKrajuResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamKraju(inValue);
            return retVal.SeznamKrajuResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamKUResponse WSCzukCiselnik.ciselnik.seznamKU(WSCzukCiselnik.seznamKURequest request) {
            return base.Channel.seznamKU(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamKUResponseType seznamKU(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamKURequestType SeznamKURequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamKURequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamKURequest();
            inValue.SeznamKURequest1 = SeznamKURequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamKUResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamKU(inValue);
            return retVal.SeznamKUResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamMestskychCastiResponse WSCzukCiselnik.ciselnik.seznamMestskychCasti(WSCzukCiselnik.seznamMestskychCastiRequest request) {
            return base.Channel.seznamMestskychCasti(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamMestskychCastiResponseType seznamMestskychCasti(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamMestskychCastiRequestType SeznamMestskychCastiRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamMestskychCastiRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamMestskychCastiRequest();
            inValue.SeznamMestskychCastiRequest1 = SeznamMestskychCastiRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamMestskychCastiResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamMestskychCasti(inValue);
            return retVal.SeznamMestskychCastiResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamObciResponse WSCzukCiselnik.ciselnik.seznamObci(WSCzukCiselnik.seznamObciRequest request) {
            return base.Channel.seznamObci(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamObciResponseType seznamObci(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamObciRequestType SeznamObciRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamObciRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamObciRequest();
            inValue.SeznamObciRequest1 = SeznamObciRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamObciResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamObci(inValue);
            return retVal.SeznamObciResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamOkresuResponse WSCzukCiselnik.ciselnik.seznamOkresu(WSCzukCiselnik.seznamOkresuRequest request) {
            return base.Channel.seznamOkresu(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamOkresuResponseType seznamOkresu(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamOkresuRequestType SeznamOkresuRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamOkresuRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamOkresuRequest();
            inValue.SeznamOkresuRequest1 = SeznamOkresuRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamOkresuResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamOkresu(inValue);
            return retVal.SeznamOkresuResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamOperaciRizeniResponse WSCzukCiselnik.ciselnik.seznamOperaciRizeni(WSCzukCiselnik.seznamOperaciRizeniRequest request) {
            return base.Channel.seznamOperaciRizeni(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamOperaciRizeniResponseType seznamOperaciRizeni(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamOperaciRizeniRequestType SeznamOperaciRizeniRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamOperaciRizeniRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamOperaciRizeniRequest();
            inValue.SeznamOperaciRizeniRequest1 = SeznamOperaciRizeniRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamOperaciRizeniResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamOperaciRizeni(inValue);
            return retVal.SeznamOperaciRizeniResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamPracovistResponse WSCzukCiselnik.ciselnik.seznamPracovist(WSCzukCiselnik.seznamPracovistRequest request) {
            return base.Channel.seznamPracovist(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamPracovistResponseType seznamPracovist(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamPracovistRequestType SeznamPracovistRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamPracovistRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamPracovistRequest();
            inValue.SeznamPracovistRequest1 = SeznamPracovistRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamPracovistResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamPracovist(inValue);
            return retVal.SeznamPracovistResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamPredmetuRizeniResponse WSCzukCiselnik.ciselnik.seznamPredmetuRizeni(WSCzukCiselnik.seznamPredmetuRizeniRequest request) {
            return base.Channel.seznamPredmetuRizeni(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamPredmetuRizeniResponseType seznamPredmetuRizeni(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamPredmetuRizeniRequestType SeznamPredmetuRizeniRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamPredmetuRizeniRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamPredmetuRizeniRequest();
            inValue.SeznamPredmetuRizeniRequest1 = SeznamPredmetuRizeniRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamPredmetuRizeniResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamPredmetuRizeni(inValue);
            return retVal.SeznamPredmetuRizeniResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamStatuResponse WSCzukCiselnik.ciselnik.seznamStatu(WSCzukCiselnik.seznamStatuRequest request) {
            return base.Channel.seznamStatu(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamStatuResponseType seznamStatu(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamStatuRequestType SeznamStatuRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamStatuRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamStatuRequest();
            inValue.SeznamStatuRequest1 = SeznamStatuRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamStatuResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamStatu(inValue);
            return retVal.SeznamStatuResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamTypuJednotekResponse WSCzukCiselnik.ciselnik.seznamTypuJednotek(WSCzukCiselnik.seznamTypuJednotekRequest request) {
            return base.Channel.seznamTypuJednotek(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypuJednotekResponseType seznamTypuJednotek(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypuJednotekRequestType SeznamTypuJednotekRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuJednotekRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuJednotekRequest();
            inValue.SeznamTypuJednotekRequest1 = SeznamTypuJednotekRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuJednotekResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamTypuJednotek(inValue);
            return retVal.SeznamTypuJednotekResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamTypuOperaciResponse WSCzukCiselnik.ciselnik.seznamTypuOperaci(WSCzukCiselnik.seznamTypuOperaciRequest request) {
            return base.Channel.seznamTypuOperaci(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypuOperaciResponseType seznamTypuOperaci(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypuOperaciRequestType SeznamTypuOperaciRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuOperaciRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuOperaciRequest();
            inValue.SeznamTypuOperaciRequest1 = SeznamTypuOperaciRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuOperaciResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamTypuOperaci(inValue);
            return retVal.SeznamTypuOperaciResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamTypuOSResponse WSCzukCiselnik.ciselnik.seznamTypuOS(WSCzukCiselnik.seznamTypuOSRequest request) {
            return base.Channel.seznamTypuOS(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypuOSResponseType seznamTypuOS(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypuOSRequestType SeznamTypuOSRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuOSRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuOSRequest();
            inValue.SeznamTypuOSRequest1 = SeznamTypuOSRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuOSResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamTypuOS(inValue);
            return retVal.SeznamTypuOSResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamTypuParcelResponse WSCzukCiselnik.ciselnik.seznamTypuParcel(WSCzukCiselnik.seznamTypuParcelRequest request) {
            return base.Channel.seznamTypuParcel(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypuParcelResponseType seznamTypuParcel(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypuParcelRequestType SeznamTypuParcelRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuParcelRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuParcelRequest();
            inValue.SeznamTypuParcelRequest1 = SeznamTypuParcelRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuParcelResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamTypuParcel(inValue);
            return retVal.SeznamTypuParcelResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamTypuPravnichVztahuResponse WSCzukCiselnik.ciselnik.seznamTypuPravnichVztahu(WSCzukCiselnik.seznamTypuPravnichVztahuRequest request) {
            return base.Channel.seznamTypuPravnichVztahu(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypuPravnichVztahuResponseType seznamTypuPravnichVztahu(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypuPravnichVztahuRequestType SeznamTypuPravnichVztahuRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuPravnichVztahuRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuPravnichVztahuRequest();
            inValue.SeznamTypuPravnichVztahuRequest1 = SeznamTypuPravnichVztahuRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuPravnichVztahuResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamTypuPravnichVztahu(inValue);
            return retVal.SeznamTypuPravnichVztahuResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamTypuRizeniResponse WSCzukCiselnik.ciselnik.seznamTypuRizeni(WSCzukCiselnik.seznamTypuRizeniRequest request) {
            return base.Channel.seznamTypuRizeni(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypuRizeniResponseType seznamTypuRizeni(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypuRizeniRequestType SeznamTypuRizeniRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuRizeniRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuRizeniRequest();
            inValue.SeznamTypuRizeniRequest1 = SeznamTypuRizeniRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuRizeniResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamTypuRizeni(inValue);
            return retVal.SeznamTypuRizeniResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamUlicResponse WSCzukCiselnik.ciselnik.seznamUlic(WSCzukCiselnik.seznamUlicRequest request) {
            return base.Channel.seznamUlic(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamUlicResponseType seznamUlic(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamUlicRequestType SeznamUlicRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamUlicRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamUlicRequest();
            inValue.SeznamUlicRequest1 = SeznamUlicRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamUlicResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamUlic(inValue);
            return retVal.SeznamUlicResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamTypuStavebResponse WSCzukCiselnik.ciselnik.seznamTypuStaveb(WSCzukCiselnik.seznamTypuStavebRequest request) {
            return base.Channel.seznamTypuStaveb(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypuStavebResponseType seznamTypuStaveb(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypuStavebRequestType SeznamTypuStavebRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuStavebRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuStavebRequest();
            inValue.SeznamTypuStavebRequest1 = SeznamTypuStavebRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypuStavebResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamTypuStaveb(inValue);
            return retVal.SeznamTypuStavebResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamUceluResponse WSCzukCiselnik.ciselnik.seznamUcelu(WSCzukCiselnik.seznamUceluRequest request) {
            return base.Channel.seznamUcelu(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamUceluResponseType seznamUcelu(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamUceluRequestType SeznamUceluRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamUceluRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamUceluRequest();
            inValue.SeznamUceluRequest1 = SeznamUceluRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamUceluResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamUcelu(inValue);
            return retVal.SeznamUceluResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamUrceniVymeryResponse WSCzukCiselnik.ciselnik.seznamUrceniVymery(WSCzukCiselnik.seznamUrceniVymeryRequest request) {
            return base.Channel.seznamUrceniVymery(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamUrceniVymeryResponseType seznamUrceniVymery(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamUrceniVymeryRequestType SeznamUrceniVymeryRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamUrceniVymeryRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamUrceniVymeryRequest();
            inValue.SeznamUrceniVymeryRequest1 = SeznamUrceniVymeryRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamUrceniVymeryResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamUrceniVymery(inValue);
            return retVal.SeznamUrceniVymeryResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamVyuzitiJednotkyResponse WSCzukCiselnik.ciselnik.seznamVyuzitiJednotky(WSCzukCiselnik.seznamVyuzitiJednotkyRequest request) {
            return base.Channel.seznamVyuzitiJednotky(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamVyuzitiJednotkyResponseType seznamVyuzitiJednotky(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamVyuzitiJednotkyRequestType SeznamVyuzitiJednotkyRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamVyuzitiJednotkyRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamVyuzitiJednotkyRequest();
            inValue.SeznamVyuzitiJednotkyRequest1 = SeznamVyuzitiJednotkyRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamVyuzitiJednotkyResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamVyuzitiJednotky(inValue);
            return retVal.SeznamVyuzitiJednotkyResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamVyuzitiPozemkuResponse WSCzukCiselnik.ciselnik.seznamVyuzitiPozemku(WSCzukCiselnik.seznamVyuzitiPozemkuRequest request) {
            return base.Channel.seznamVyuzitiPozemku(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamVyuzitiPozemkuResponseType seznamVyuzitiPozemku(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamVyuzitiPozemkuRequestType SeznamVyuzitiPozemkuRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamVyuzitiPozemkuRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamVyuzitiPozemkuRequest();
            inValue.SeznamVyuzitiPozemkuRequest1 = SeznamVyuzitiPozemkuRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamVyuzitiPozemkuResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamVyuzitiPozemku(inValue);
            return retVal.SeznamVyuzitiPozemkuResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamVyuzitiStavbyResponse WSCzukCiselnik.ciselnik.seznamVyuzitiStavby(WSCzukCiselnik.seznamVyuzitiStavbyRequest request) {
            return base.Channel.seznamVyuzitiStavby(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamVyuzitiStavbyResponseType seznamVyuzitiStavby(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamVyuzitiStavbyRequestType SeznamVyuzitiStavbyRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamVyuzitiStavbyRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamVyuzitiStavbyRequest();
            inValue.SeznamVyuzitiStavbyRequest1 = SeznamVyuzitiStavbyRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamVyuzitiStavbyResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamVyuzitiStavby(inValue);
            return retVal.SeznamVyuzitiStavbyResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamZpusobOchranyResponse WSCzukCiselnik.ciselnik.seznamZpusobOchrany(WSCzukCiselnik.seznamZpusobOchranyRequest request) {
            return base.Channel.seznamZpusobOchrany(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamZpusobOchranyResponseType seznamZpusobOchrany(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamZpusobOchranyRequestType SeznamZpusobOchranyRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamZpusobOchranyRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamZpusobOchranyRequest();
            inValue.SeznamZpusobOchranyRequest1 = SeznamZpusobOchranyRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamZpusobOchranyResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamZpusobOchrany(inValue);
            return retVal.SeznamZpusobOchranyResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamZdrojuCislovaniZEResponse WSCzukCiselnik.ciselnik.seznamZdrojuCislovaniZE(WSCzukCiselnik.seznamZdrojuCislovaniZERequest request) {
            return base.Channel.seznamZdrojuCislovaniZE(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamZdrojuCislovaniZEResponseType seznamZdrojuCislovaniZE(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamZdrojuCislovaniZERequestType SeznamZdrojuCislovaniZERequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamZdrojuCislovaniZERequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamZdrojuCislovaniZERequest();
            inValue.SeznamZdrojuCislovaniZERequest1 = SeznamZdrojuCislovaniZERequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamZdrojuCislovaniZEResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamZdrojuCislovaniZE(inValue);
            return retVal.SeznamZdrojuCislovaniZEResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamUceluPSResponse WSCzukCiselnik.ciselnik.seznamUceluPS(WSCzukCiselnik.seznamUceluPSRequest request) {
            return base.Channel.seznamUceluPS(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamUceluPSResponseType seznamUceluPS(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamUceluPSRequestType SeznamUceluPSRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamUceluPSRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamUceluPSRequest();
            inValue.SeznamUceluPSRequest1 = SeznamUceluPSRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamUceluPSResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamUceluPS(inValue);
            return retVal.SeznamUceluPSResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamTypParcelyResponse WSCzukCiselnik.ciselnik.seznamTypParcely(WSCzukCiselnik.seznamTypParcelyRequest request) {
            return base.Channel.seznamTypParcely(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypParcelyResponseType seznamTypParcely(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamTypParcelyRequestType SeznamTypParcelyRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypParcelyRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypParcelyRequest();
            inValue.SeznamTypParcelyRequest1 = SeznamTypParcelyRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamTypParcelyResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamTypParcely(inValue);
            return retVal.SeznamTypParcelyResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        WSCzukCiselnik.seznamCharakteristikOSResponse WSCzukCiselnik.ciselnik.seznamCharakteristikOS(WSCzukCiselnik.seznamCharakteristikOSRequest request) {
            return base.Channel.seznamCharakteristikOS(request);
        }
        
        public Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamCharakteristikOSResponseType seznamCharakteristikOS(Syvafen.Fenix.Cuzk.WSCzukCiselnik.SeznamCharakteristikOSRequestType SeznamCharakteristikOSRequest1) {
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamCharakteristikOSRequest inValue = new Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamCharakteristikOSRequest();
            inValue.SeznamCharakteristikOSRequest1 = SeznamCharakteristikOSRequest1;
            Syvafen.Fenix.Cuzk.WSCzukCiselnik.seznamCharakteristikOSResponse retVal = ((Syvafen.Fenix.Cuzk.WSCzukCiselnik.ciselnik)(this)).seznamCharakteristikOS(inValue);
            return retVal.SeznamCharakteristikOSResponse1;
        }
    }
}

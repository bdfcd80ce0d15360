namespace Syvafen.Fenix.Cuzk.WSCuzkCiselnik29 {
    
    
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")]
    public class ciselnikClient : System.ServiceModel.ClientBase<ciselnik>, ciselnik {
        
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
        stavWSResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.stavWS(stavWSRequest request) {
            return base.Channel.stavWS(request);
        }
        
        public StavWSResponseType1 stavWS(StavWSRequestType1 StavWSRequest1) {
            stavWSRequest inValue = new stavWSRequest();
            inValue.StavWSRequest1 = StavWSRequest1;
            stavWSResponse retVal = ((ciselnik)(this)).stavWS(inValue);
            return retVal.StavWSResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamCiselnikuResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamCiselniku(seznamCiselnikuRequest request) {
            return base.Channel.seznamCiselniku(request);
        }
        
        public SeznamCiselnikuResponseType seznamCiselniku(SeznamCiselnikuRequestType SeznamCiselnikuRequest1) {
            seznamCiselnikuRequest inValue = new seznamCiselnikuRequest();
            inValue.SeznamCiselnikuRequest1 = SeznamCiselnikuRequest1;
            seznamCiselnikuResponse retVal = ((ciselnik)(this)).seznamCiselniku(inValue);
            return retVal.SeznamCiselnikuResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamCastiObciResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamCastiObci(seznamCastiObciRequest request) {
            return base.Channel.seznamCastiObci(request);
        }
        
        public SeznamCastiObciResponseType seznamCastiObci(SeznamCastiObciRequestType SeznamCastiObciRequest1) {
            seznamCastiObciRequest inValue = new seznamCastiObciRequest();
            inValue.SeznamCastiObciRequest1 = SeznamCastiObciRequest1;
            seznamCastiObciResponse retVal = ((ciselnik)(this)).seznamCastiObci(inValue);
            return retVal.SeznamCastiObciResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamCislovaniParcelResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamCislovaniParcel(seznamCislovaniParcelRequest request) {
            return base.Channel.seznamCislovaniParcel(request);
        }
        
        public SeznamCislovaniParcelResponseType seznamCislovaniParcel(SeznamCislovaniParcelRequestType SeznamCislovaniParcelRequest1) {
            seznamCislovaniParcelRequest inValue = new seznamCislovaniParcelRequest();
            inValue.SeznamCislovaniParcelRequest1 = SeznamCislovaniParcelRequest1;
            seznamCislovaniParcelResponse retVal = ((ciselnik)(this)).seznamCislovaniParcel(inValue);
            return retVal.SeznamCislovaniParcelResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamDruhuPozemkuResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamDruhuPozemku(seznamDruhuPozemkuRequest request) {
            return base.Channel.seznamDruhuPozemku(request);
        }
        
        public SeznamDruhuPozemkuResponseType seznamDruhuPozemku(SeznamDruhuPozemkuRequestType SeznamDruhuPozemkuRequest1) {
            seznamDruhuPozemkuRequest inValue = new seznamDruhuPozemkuRequest();
            inValue.SeznamDruhuPozemkuRequest1 = SeznamDruhuPozemkuRequest1;
            seznamDruhuPozemkuResponse retVal = ((ciselnik)(this)).seznamDruhuPozemku(inValue);
            return retVal.SeznamDruhuPozemkuResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamHistKUResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamHistKU(seznamHistKURequest request) {
            return base.Channel.seznamHistKU(request);
        }
        
        public SeznamHistKUResponseType seznamHistKU(SeznamHistKURequestType SeznamHistKURequest1) {
            seznamHistKURequest inValue = new seznamHistKURequest();
            inValue.SeznamHistKURequest1 = SeznamHistKURequest1;
            seznamHistKUResponse retVal = ((ciselnik)(this)).seznamHistKU(inValue);
            return retVal.SeznamHistKUResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamZpravResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamZprav(seznamZpravRequest request) {
            return base.Channel.seznamZprav(request);
        }
        
        public SeznamZpravResponseType seznamZprav(SeznamZpravRequestType SeznamZpravRequest1) {
            seznamZpravRequest inValue = new seznamZpravRequest();
            inValue.SeznamZpravRequest1 = SeznamZpravRequest1;
            seznamZpravResponse retVal = ((ciselnik)(this)).seznamZprav(inValue);
            return retVal.SeznamZpravResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamKrajuResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamKraju(seznamKrajuRequest request) {
            return base.Channel.seznamKraju(request);
        }
        
        public SeznamKrajuResponseType seznamKraju(SeznamKrajuRequestType SeznamKrajuRequest1) {
            seznamKrajuRequest inValue = new seznamKrajuRequest();
            inValue.SeznamKrajuRequest1 = SeznamKrajuRequest1;
            seznamKrajuResponse retVal = ((ciselnik)(this)).seznamKraju(inValue);
            return retVal.SeznamKrajuResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamKUResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamKU(seznamKURequest request) {
            return base.Channel.seznamKU(request);
        }
        
        public SeznamKUResponseType seznamKU(SeznamKURequestType SeznamKURequest1) {
            seznamKURequest inValue = new seznamKURequest();
            inValue.SeznamKURequest1 = SeznamKURequest1;
            seznamKUResponse retVal = ((ciselnik)(this)).seznamKU(inValue);
            return retVal.SeznamKUResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamMestskychCastiResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamMestskychCasti(seznamMestskychCastiRequest request) {
            return base.Channel.seznamMestskychCasti(request);
        }
        
        public SeznamMestskychCastiResponseType seznamMestskychCasti(SeznamMestskychCastiRequestType SeznamMestskychCastiRequest1) {
            seznamMestskychCastiRequest inValue = new seznamMestskychCastiRequest();
            inValue.SeznamMestskychCastiRequest1 = SeznamMestskychCastiRequest1;
            seznamMestskychCastiResponse retVal = ((ciselnik)(this)).seznamMestskychCasti(inValue);
            return retVal.SeznamMestskychCastiResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamObciResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamObci(seznamObciRequest request) {
            return base.Channel.seznamObci(request);
        }
        
        public SeznamObciResponseType seznamObci(SeznamObciRequestType SeznamObciRequest1) {
            seznamObciRequest inValue = new seznamObciRequest();
            inValue.SeznamObciRequest1 = SeznamObciRequest1;
            seznamObciResponse retVal = ((ciselnik)(this)).seznamObci(inValue);
            return retVal.SeznamObciResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamOkresuResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamOkresu(seznamOkresuRequest request) {
            return base.Channel.seznamOkresu(request);
        }
        
        public SeznamOkresuResponseType seznamOkresu(SeznamOkresuRequestType SeznamOkresuRequest1) {
            seznamOkresuRequest inValue = new seznamOkresuRequest();
            inValue.SeznamOkresuRequest1 = SeznamOkresuRequest1;
            seznamOkresuResponse retVal = ((ciselnik)(this)).seznamOkresu(inValue);
            return retVal.SeznamOkresuResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamOperaciRizeniResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamOperaciRizeni(seznamOperaciRizeniRequest request) {
            return base.Channel.seznamOperaciRizeni(request);
        }
        
        public SeznamOperaciRizeniResponseType seznamOperaciRizeni(SeznamOperaciRizeniRequestType SeznamOperaciRizeniRequest1) {
            seznamOperaciRizeniRequest inValue = new seznamOperaciRizeniRequest();
            inValue.SeznamOperaciRizeniRequest1 = SeznamOperaciRizeniRequest1;
            seznamOperaciRizeniResponse retVal = ((ciselnik)(this)).seznamOperaciRizeni(inValue);
            return retVal.SeznamOperaciRizeniResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamPracovistResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamPracovist(seznamPracovistRequest request) {
            return base.Channel.seznamPracovist(request);
        }
        
        public SeznamPracovistResponseType seznamPracovist(SeznamPracovistRequestType SeznamPracovistRequest1) {
            seznamPracovistRequest inValue = new seznamPracovistRequest();
            inValue.SeznamPracovistRequest1 = SeznamPracovistRequest1;
            seznamPracovistResponse retVal = ((ciselnik)(this)).seznamPracovist(inValue);
            return retVal.SeznamPracovistResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamPredmetuRizeniResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamPredmetuRizeni(seznamPredmetuRizeniRequest request) {
            return base.Channel.seznamPredmetuRizeni(request);
        }
        
        public SeznamPredmetuRizeniResponseType seznamPredmetuRizeni(SeznamPredmetuRizeniRequestType SeznamPredmetuRizeniRequest1) {
            seznamPredmetuRizeniRequest inValue = new seznamPredmetuRizeniRequest();
            inValue.SeznamPredmetuRizeniRequest1 = SeznamPredmetuRizeniRequest1;
            seznamPredmetuRizeniResponse retVal = ((ciselnik)(this)).seznamPredmetuRizeni(inValue);
            return retVal.SeznamPredmetuRizeniResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamStatuResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamStatu(seznamStatuRequest request) {
            return base.Channel.seznamStatu(request);
        }
        
        public SeznamStatuResponseType seznamStatu(SeznamStatuRequestType SeznamStatuRequest1) {
            seznamStatuRequest inValue = new seznamStatuRequest();
            inValue.SeznamStatuRequest1 = SeznamStatuRequest1;
            seznamStatuResponse retVal = ((ciselnik)(this)).seznamStatu(inValue);
            return retVal.SeznamStatuResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamTypuJednotekResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamTypuJednotek(seznamTypuJednotekRequest request) {
            return base.Channel.seznamTypuJednotek(request);
        }
        
        public SeznamTypuJednotekResponseType seznamTypuJednotek(SeznamTypuJednotekRequestType SeznamTypuJednotekRequest1) {
            seznamTypuJednotekRequest inValue = new seznamTypuJednotekRequest();
            inValue.SeznamTypuJednotekRequest1 = SeznamTypuJednotekRequest1;
            seznamTypuJednotekResponse retVal = ((ciselnik)(this)).seznamTypuJednotek(inValue);
            return retVal.SeznamTypuJednotekResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamTypuOperaciResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamTypuOperaci(seznamTypuOperaciRequest request) {
            return base.Channel.seznamTypuOperaci(request);
        }
        
        public SeznamTypuOperaciResponseType seznamTypuOperaci(SeznamTypuOperaciRequestType SeznamTypuOperaciRequest1) {
            seznamTypuOperaciRequest inValue = new seznamTypuOperaciRequest();
            inValue.SeznamTypuOperaciRequest1 = SeznamTypuOperaciRequest1;
            seznamTypuOperaciResponse retVal = ((ciselnik)(this)).seznamTypuOperaci(inValue);
            return retVal.SeznamTypuOperaciResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamTypuOSResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamTypuOS(seznamTypuOSRequest request) {
            return base.Channel.seznamTypuOS(request);
        }
        
        public SeznamTypuOSResponseType seznamTypuOS(SeznamTypuOSRequestType SeznamTypuOSRequest1) {
            seznamTypuOSRequest inValue = new seznamTypuOSRequest();
            inValue.SeznamTypuOSRequest1 = SeznamTypuOSRequest1;
            seznamTypuOSResponse retVal = ((ciselnik)(this)).seznamTypuOS(inValue);
            return retVal.SeznamTypuOSResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamTypuParcelResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamTypuParcel(seznamTypuParcelRequest request) {
            return base.Channel.seznamTypuParcel(request);
        }
        
        public SeznamTypuParcelResponseType seznamTypuParcel(SeznamTypuParcelRequestType SeznamTypuParcelRequest1) {
            seznamTypuParcelRequest inValue = new seznamTypuParcelRequest();
            inValue.SeznamTypuParcelRequest1 = SeznamTypuParcelRequest1;
            seznamTypuParcelResponse retVal = ((ciselnik)(this)).seznamTypuParcel(inValue);
            return retVal.SeznamTypuParcelResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamTypuPravnichVztahuResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamTypuPravnichVztahu(seznamTypuPravnichVztahuRequest request) {
            return base.Channel.seznamTypuPravnichVztahu(request);
        }
        
        public SeznamTypuPravnichVztahuResponseType seznamTypuPravnichVztahu(SeznamTypuPravnichVztahuRequestType SeznamTypuPravnichVztahuRequest1) {
            seznamTypuPravnichVztahuRequest inValue = new seznamTypuPravnichVztahuRequest();
            inValue.SeznamTypuPravnichVztahuRequest1 = SeznamTypuPravnichVztahuRequest1;
            seznamTypuPravnichVztahuResponse retVal = ((ciselnik)(this)).seznamTypuPravnichVztahu(inValue);
            return retVal.SeznamTypuPravnichVztahuResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamTypuRizeniResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamTypuRizeni(seznamTypuRizeniRequest request) {
            return base.Channel.seznamTypuRizeni(request);
        }
        
        public SeznamTypuRizeniResponseType seznamTypuRizeni(SeznamTypuRizeniRequestType SeznamTypuRizeniRequest1) {
            seznamTypuRizeniRequest inValue = new seznamTypuRizeniRequest();
            inValue.SeznamTypuRizeniRequest1 = SeznamTypuRizeniRequest1;
            seznamTypuRizeniResponse retVal = ((ciselnik)(this)).seznamTypuRizeni(inValue);
            return retVal.SeznamTypuRizeniResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamUlicResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamUlic(seznamUlicRequest request) {
            return base.Channel.seznamUlic(request);
        }
        
        public SeznamUlicResponseType seznamUlic(SeznamUlicRequestType SeznamUlicRequest1) {
            seznamUlicRequest inValue = new seznamUlicRequest();
            inValue.SeznamUlicRequest1 = SeznamUlicRequest1;
            seznamUlicResponse retVal = ((ciselnik)(this)).seznamUlic(inValue);
            return retVal.SeznamUlicResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamTypuStavebResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamTypuStaveb(seznamTypuStavebRequest request) {
            return base.Channel.seznamTypuStaveb(request);
        }
        
        public SeznamTypuStavebResponseType seznamTypuStaveb(SeznamTypuStavebRequestType SeznamTypuStavebRequest1) {
            seznamTypuStavebRequest inValue = new seznamTypuStavebRequest();
            inValue.SeznamTypuStavebRequest1 = SeznamTypuStavebRequest1;
            seznamTypuStavebResponse retVal = ((ciselnik)(this)).seznamTypuStaveb(inValue);
            return retVal.SeznamTypuStavebResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamUceluResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamUcelu(seznamUceluRequest request) {
            return base.Channel.seznamUcelu(request);
        }
        
        public SeznamUceluResponseType seznamUcelu(SeznamUceluRequestType SeznamUceluRequest1) {
            seznamUceluRequest inValue = new seznamUceluRequest();
            inValue.SeznamUceluRequest1 = SeznamUceluRequest1;
            seznamUceluResponse retVal = ((ciselnik)(this)).seznamUcelu(inValue);
            return retVal.SeznamUceluResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamUrceniVymeryResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamUrceniVymery(seznamUrceniVymeryRequest request) {
            return base.Channel.seznamUrceniVymery(request);
        }
        
        public SeznamUrceniVymeryResponseType seznamUrceniVymery(SeznamUrceniVymeryRequestType SeznamUrceniVymeryRequest1) {
            seznamUrceniVymeryRequest inValue = new seznamUrceniVymeryRequest();
            inValue.SeznamUrceniVymeryRequest1 = SeznamUrceniVymeryRequest1;
            seznamUrceniVymeryResponse retVal = ((ciselnik)(this)).seznamUrceniVymery(inValue);
            return retVal.SeznamUrceniVymeryResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamVyuzitiJednotkyResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamVyuzitiJednotky(seznamVyuzitiJednotkyRequest request) {
            return base.Channel.seznamVyuzitiJednotky(request);
        }
        
        public SeznamVyuzitiJednotkyResponseType seznamVyuzitiJednotky(SeznamVyuzitiJednotkyRequestType SeznamVyuzitiJednotkyRequest1) {
            seznamVyuzitiJednotkyRequest inValue = new seznamVyuzitiJednotkyRequest();
            inValue.SeznamVyuzitiJednotkyRequest1 = SeznamVyuzitiJednotkyRequest1;
            seznamVyuzitiJednotkyResponse retVal = ((ciselnik)(this)).seznamVyuzitiJednotky(inValue);
            return retVal.SeznamVyuzitiJednotkyResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamVyuzitiPozemkuResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamVyuzitiPozemku(seznamVyuzitiPozemkuRequest request) {
            return base.Channel.seznamVyuzitiPozemku(request);
        }
        
        public SeznamVyuzitiPozemkuResponseType seznamVyuzitiPozemku(SeznamVyuzitiPozemkuRequestType SeznamVyuzitiPozemkuRequest1) {
            seznamVyuzitiPozemkuRequest inValue = new seznamVyuzitiPozemkuRequest();
            inValue.SeznamVyuzitiPozemkuRequest1 = SeznamVyuzitiPozemkuRequest1;
            seznamVyuzitiPozemkuResponse retVal = ((ciselnik)(this)).seznamVyuzitiPozemku(inValue);
            return retVal.SeznamVyuzitiPozemkuResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamVyuzitiStavbyResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamVyuzitiStavby(seznamVyuzitiStavbyRequest request) {
            return base.Channel.seznamVyuzitiStavby(request);
        }
        
        public SeznamVyuzitiStavbyResponseType seznamVyuzitiStavby(SeznamVyuzitiStavbyRequestType SeznamVyuzitiStavbyRequest1) {
            seznamVyuzitiStavbyRequest inValue = new seznamVyuzitiStavbyRequest();
            inValue.SeznamVyuzitiStavbyRequest1 = SeznamVyuzitiStavbyRequest1;
            seznamVyuzitiStavbyResponse retVal = ((ciselnik)(this)).seznamVyuzitiStavby(inValue);
            return retVal.SeznamVyuzitiStavbyResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamZpusobOchranyResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamZpusobOchrany(seznamZpusobOchranyRequest request) {
            return base.Channel.seznamZpusobOchrany(request);
        }
        
        public SeznamZpusobOchranyResponseType seznamZpusobOchrany(SeznamZpusobOchranyRequestType SeznamZpusobOchranyRequest1) {
            seznamZpusobOchranyRequest inValue = new seznamZpusobOchranyRequest();
            inValue.SeznamZpusobOchranyRequest1 = SeznamZpusobOchranyRequest1;
            seznamZpusobOchranyResponse retVal = ((ciselnik)(this)).seznamZpusobOchrany(inValue);
            return retVal.SeznamZpusobOchranyResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamZdrojuCislovaniZEResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamZdrojuCislovaniZE(seznamZdrojuCislovaniZERequest request) {
            return base.Channel.seznamZdrojuCislovaniZE(request);
        }
        
        public SeznamZdrojuCislovaniZEResponseType seznamZdrojuCislovaniZE(SeznamZdrojuCislovaniZERequestType SeznamZdrojuCislovaniZERequest1) {
            seznamZdrojuCislovaniZERequest inValue = new seznamZdrojuCislovaniZERequest();
            inValue.SeznamZdrojuCislovaniZERequest1 = SeznamZdrojuCislovaniZERequest1;
            seznamZdrojuCislovaniZEResponse retVal = ((ciselnik)(this)).seznamZdrojuCislovaniZE(inValue);
            return retVal.SeznamZdrojuCislovaniZEResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamUceluPSResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamUceluPS(seznamUceluPSRequest request) {
            return base.Channel.seznamUceluPS(request);
        }
        
        public SeznamUceluPSResponseType seznamUceluPS(SeznamUceluPSRequestType SeznamUceluPSRequest1) {
            seznamUceluPSRequest inValue = new seznamUceluPSRequest();
            inValue.SeznamUceluPSRequest1 = SeznamUceluPSRequest1;
            seznamUceluPSResponse retVal = ((ciselnik)(this)).seznamUceluPS(inValue);
            return retVal.SeznamUceluPSResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamTypParcelyResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamTypParcely(seznamTypParcelyRequest request) {
            return base.Channel.seznamTypParcely(request);
        }
        
        public SeznamTypParcelyResponseType seznamTypParcely(SeznamTypParcelyRequestType SeznamTypParcelyRequest1) {
            seznamTypParcelyRequest inValue = new seznamTypParcelyRequest();
            inValue.SeznamTypParcelyRequest1 = SeznamTypParcelyRequest1;
            seznamTypParcelyResponse retVal = ((ciselnik)(this)).seznamTypParcely(inValue);
            return retVal.SeznamTypParcelyResponse1;
        }
        
        [System.ComponentModel.EditorBrowsableAttribute(System.ComponentModel.EditorBrowsableState.Advanced)]
        seznamCharakteristikOSResponse Syvafen.Fenix.Cuzk.WSCuzkCiselnik29.ciselnik.seznamCharakteristikOS(seznamCharakteristikOSRequest request) {
            return base.Channel.seznamCharakteristikOS(request);
        }
        
        public SeznamCharakteristikOSResponseType seznamCharakteristikOS(SeznamCharakteristikOSRequestType SeznamCharakteristikOSRequest1) {
            seznamCharakteristikOSRequest inValue = new seznamCharakteristikOSRequest();
            inValue.SeznamCharakteristikOSRequest1 = SeznamCharakteristikOSRequest1;
            seznamCharakteristikOSResponse retVal = ((ciselnik)(this)).seznamCharakteristikOS(inValue);
            return retVal.SeznamCharakteristikOSResponse1;
        }
    }
}

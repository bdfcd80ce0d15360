namespace Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto2 {
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="IszrRuianCtiPrvekAdresniMisto2Binding", Namespace="urn:cz:isvs:iszr:services:IszrRuianCtiPrvekAdresniMisto2:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_Completeness_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_LogicalConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_PositionalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_ThematicAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_TemporalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_CompletenessCommission_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_CompletenessOmission_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_ConceptualConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_DomainConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_FormatConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_TopologicalConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_AbsoluteExternalPositionalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_GriddedDataPositionalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_RelativeInternalPositionalAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_ThematicClassificationCorrectness_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_NonQuantitativeAttributeAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_QuantitativeAttributeAccuracy_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_AccuracyOfATimeMeasurement_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_TemporalConsistency_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_TemporalValidity_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_QuantitativeResult_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DQ_ConformanceResult_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_Band_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_ImageDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_CoverageDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_FeatureCatalogueDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_Georectified_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_Georeferenceable_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_VectorSpatialRepresentation_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_GridSpatialRepresentation_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_StereoMate_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_ProductionSeries_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Sensor_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Platform_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Initiative_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Series_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_OtherAggregate_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RS_ReferenceSystem_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_SecurityConstraints_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_LegalConstraints_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_DistributionUnits_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_GeographicDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_SpatialTemporalExtent_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_GeographicBoundingBox_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_BoundingPolygon_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Association_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_ServiceIdentification_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_DataIdentification_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PT_LocaleContainer_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(extended))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(simple))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Number_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomVolume_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomTime_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomVelocity_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomArea_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomScale_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UomAngle_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ScopedName_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(LocalName_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Scale_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Angle_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Length_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(Multiplicity_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OmezeniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MluvnickeCharakteristikyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TransakceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PlatnostDatKType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OdpovedRozhraniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AsyncDotazDataResponseType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BinarniDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AutorizaceType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaFrontyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TimeClockPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AngleChoiceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(GeocentricCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(GeometricComplexPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CountPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(QuantityPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CategoryPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BooleanPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiSolidPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiSurfacePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiCurvePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiPointPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiGeometryPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TransformationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ConversionPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PassThroughOperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ConcatenatedOperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(GeneralTransformationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SingleOperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TimeTopologyComplexPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RingPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractMetadataPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractMemberType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(InlinePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(LinearRingPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TemporalCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ImageCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EngineeringCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DerivedCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProjectedCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerticalCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CompoundCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoVolumePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoSurfacePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoCurvePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoPointPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AdresniMistoType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AdresniMistoPolozkyBaseType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractFeatureMemberType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CtiAdresniMistoResponseType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CtiAdresniMistoRequestType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractObject_Type))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UnitOfMeasureType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractGMLType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrOdpovedAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IdentifikatorRuianType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAsyncAbstractType))]
    public class IszrRuianCtiPrvekAdresniMisto2Service : System.Web.Services.Protocols.SoapHttpClientProtocol, Syvafen.Core.Data.IIszrService {
        
        private System.Threading.SendOrPostCallback IszrRuianCtiPrvekAdresniMisto2OperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;
        
        public string LastErrResponseString { get; private set; }
        
        protected override System.Net.WebResponse GetWebResponse(System.Net.WebRequest request) {
            System.Net.WebResponse response = base.GetWebResponse(request);
            this.LastErrResponseString = Syvafen.IDM.ISZR.Common.GetResponseString(response);
            return response;
        }
        
        /// <remarks/>
        public IszrRuianCtiPrvekAdresniMisto2Service() {
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        public new string Url {
            get {
                return base.Url;
            }
            set {
                if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                            && (this.useDefaultCredentialsSetExplicitly == false)) 
                            && (this.IsLocalFileSystemWebService(value) == false))) {
                    base.UseDefaultCredentials = false;
                }
                base.Url = value;
            }
        }
        
        public new bool UseDefaultCredentials {
            get {
                return base.UseDefaultCredentials;
            }
            set {
                base.UseDefaultCredentials = value;
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
        public event IszrRuianCtiPrvekAdresniMisto2CompletedEventHandler IszrRuianCtiPrvekAdresniMisto2Completed;

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("IszrRuianCtiPrvekAdresniMisto2", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        [return: System.Xml.Serialization.XmlElementAttribute("RuianCtiPrvekAdresniMisto2Response", Namespace="urn:cz:isvs:iszr:schemas:IszrRuianCtiPrvekAdresniMisto2:v1")]
        public RuianCtiPrvekAdresniMisto2ResponseType IszrRuianCtiPrvekAdresniMisto2([System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRuianCtiPrvekAdresniMisto2:v1")] RuianCtiPrvekAdresniMisto2Type RuianCtiPrvekAdresniMisto2) {
            object[] results = this.Invoke("IszrRuianCtiPrvekAdresniMisto2", new object[] {
                        RuianCtiPrvekAdresniMisto2});
            return ((RuianCtiPrvekAdresniMisto2ResponseType)(results[0]));
        }
        
        /// <remarks/>
        public void IszrRuianCtiPrvekAdresniMisto2Async(RuianCtiPrvekAdresniMisto2Type RuianCtiPrvekAdresniMisto2) {
            this.IszrRuianCtiPrvekAdresniMisto2Async(RuianCtiPrvekAdresniMisto2, null);
        }
        
        /// <remarks/>
        public void IszrRuianCtiPrvekAdresniMisto2Async(RuianCtiPrvekAdresniMisto2Type RuianCtiPrvekAdresniMisto2, object userState) {
            if ((this.IszrRuianCtiPrvekAdresniMisto2OperationCompleted == null)) {
                this.IszrRuianCtiPrvekAdresniMisto2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnIszrRuianCtiPrvekAdresniMisto2OperationCompleted);
            }
            this.InvokeAsync("IszrRuianCtiPrvekAdresniMisto2", new object[] {
                        RuianCtiPrvekAdresniMisto2}, this.IszrRuianCtiPrvekAdresniMisto2OperationCompleted, userState);
        }
        
        private void OnIszrRuianCtiPrvekAdresniMisto2OperationCompleted(object arg) {
            if ((this.IszrRuianCtiPrvekAdresniMisto2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IszrRuianCtiPrvekAdresniMisto2Completed(this, new IszrRuianCtiPrvekAdresniMisto2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }
        
        /// <remarks/>
        public new void CancelAsync(object userState) {
            base.CancelAsync(userState);
        }
        
        private bool IsLocalFileSystemWebService(string url) {
            if (((url == null) 
                        || (url == string.Empty))) {
                return false;
            }
            System.Uri wsUri = new System.Uri(url);
            if (((wsUri.Port >= 1024) 
                        && (string.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) == 0))) {
                return true;
            }
            return false;
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:iszr:schemas:IszrRuianCtiPrvekAdresniMisto2:v1")]
    public class RuianCtiPrvekAdresniMisto2TypeZadost {
        
        private CtiAdresniMistoDotazType ruianCtiPrvekAdresniMisto2DataField;
        
        /// <remarks/>
        public CtiAdresniMistoDotazType RuianCtiPrvekAdresniMisto2Data {
            get {
                return this.ruianCtiPrvekAdresniMisto2DataField;
            }
            set {
                this.ruianCtiPrvekAdresniMisto2DataField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRuianCtiPrvekAdresniMisto2:v1")]
    public class RuianCtiPrvekAdresniMisto2Type : IszrZadostAbstractType {
        
        private RuianCtiPrvekAdresniMisto2TypeZadost zadostField;
        
        /// <remarks/>
        public RuianCtiPrvekAdresniMisto2TypeZadost Zadost {
            get {
                return this.zadostField;
            }
            set {
                this.zadostField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:CtiAdresniMisto:v2")]
    public class CtiAdresniMistoDotazType {
        
        private int kodField;
        
        private AdresniMistoPolozkyType pozadovaneUdajeField;
        
        /// <remarks/>
        public int Kod {
            get {
                return this.kodField;
            }
            set {
                this.kodField = value;
            }
        }
        
        /// <remarks/>
        public AdresniMistoPolozkyType PozadovaneUdaje {
            get {
                return this.pozadovaneUdajeField;
            }
            set {
                this.pozadovaneUdajeField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozky:v2")]
    public class AdresniMistoPolozkyType {
        
        private bool vsechnyInformaceField;
        
        private bool vsechnyInformaceFieldSpecified;
        
        private bool kodField;
        
        private bool kodFieldSpecified;
        
        private bool nespravnyField;
        
        private bool nespravnyFieldSpecified;
        
        private bool cisloDomovniField;
        
        private bool cisloDomovniFieldSpecified;
        
        private bool cisloOrientacniField;
        
        private bool cisloOrientacniFieldSpecified;
        
        private bool cisloOrientacniPismenoField;
        
        private bool cisloOrientacniPismenoFieldSpecified;
        
        private bool pscField;
        
        private bool pscFieldSpecified;
        
        private StavebniObjektPolozkyBaseType stavebniObjektField;
        
        private UlicePolozkyBaseType uliceField;
        
        private bool vOKodField;
        
        private bool vOKodFieldSpecified;
        
        private bool platiOdField;
        
        private bool platiOdFieldSpecified;
        
        private bool idTransakceField;
        
        private bool idTransakceFieldSpecified;
        
        private bool globalniIdNavrhuZmenyField;
        
        private bool globalniIdNavrhuZmenyFieldSpecified;
        
        private bool definicniBodField;
        
        private bool definicniBodFieldSpecified;
        
        private UupPolozkyBaseType navazaneUUPField;
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool VsechnyInformace {
            get {
                return this.vsechnyInformaceField;
            }
            set {
                this.vsechnyInformaceField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool VsechnyInformaceSpecified {
            get {
                return this.vsechnyInformaceFieldSpecified;
            }
            set {
                this.vsechnyInformaceFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool Kod {
            get {
                return this.kodField;
            }
            set {
                this.kodField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool KodSpecified {
            get {
                return this.kodFieldSpecified;
            }
            set {
                this.kodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool Nespravny {
            get {
                return this.nespravnyField;
            }
            set {
                this.nespravnyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool NespravnySpecified {
            get {
                return this.nespravnyFieldSpecified;
            }
            set {
                this.nespravnyFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool CisloDomovni {
            get {
                return this.cisloDomovniField;
            }
            set {
                this.cisloDomovniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CisloDomovniSpecified {
            get {
                return this.cisloDomovniFieldSpecified;
            }
            set {
                this.cisloDomovniFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool CisloOrientacni {
            get {
                return this.cisloOrientacniField;
            }
            set {
                this.cisloOrientacniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CisloOrientacniSpecified {
            get {
                return this.cisloOrientacniFieldSpecified;
            }
            set {
                this.cisloOrientacniFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool CisloOrientacniPismeno {
            get {
                return this.cisloOrientacniPismenoField;
            }
            set {
                this.cisloOrientacniPismenoField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CisloOrientacniPismenoSpecified {
            get {
                return this.cisloOrientacniPismenoFieldSpecified;
            }
            set {
                this.cisloOrientacniPismenoFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool Psc {
            get {
                return this.pscField;
            }
            set {
                this.pscField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PscSpecified {
            get {
                return this.pscFieldSpecified;
            }
            set {
                this.pscFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public StavebniObjektPolozkyBaseType StavebniObjekt {
            get {
                return this.stavebniObjektField;
            }
            set {
                this.stavebniObjektField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public UlicePolozkyBaseType Ulice {
            get {
                return this.uliceField;
            }
            set {
                this.uliceField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPolozkyBase:v2")]
        public bool VOKod {
            get {
                return this.vOKodField;
            }
            set {
                this.vOKodField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool VOKodSpecified {
            get {
                return this.vOKodFieldSpecified;
            }
            set {
                this.vOKodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool PlatiOd {
            get {
                return this.platiOdField;
            }
            set {
                this.platiOdField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PlatiOdSpecified {
            get {
                return this.platiOdFieldSpecified;
            }
            set {
                this.platiOdFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool IdTransakce {
            get {
                return this.idTransakceField;
            }
            set {
                this.idTransakceField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool IdTransakceSpecified {
            get {
                return this.idTransakceFieldSpecified;
            }
            set {
                this.idTransakceFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool GlobalniIdNavrhuZmeny {
            get {
                return this.globalniIdNavrhuZmenyField;
            }
            set {
                this.globalniIdNavrhuZmenyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool GlobalniIdNavrhuZmenySpecified {
            get {
                return this.globalniIdNavrhuZmenyFieldSpecified;
            }
            set {
                this.globalniIdNavrhuZmenyFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool DefinicniBod {
            get {
                return this.definicniBodField;
            }
            set {
                this.definicniBodField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DefinicniBodSpecified {
            get {
                return this.definicniBodFieldSpecified;
            }
            set {
                this.definicniBodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public UupPolozkyBaseType NavazaneUUP {
            get {
                return this.navazaneUUPField;
            }
            set {
                this.navazaneUUPField = value;
            }
        }
    }
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:StavebniObjektPolozkyBase:v2")]
    public class StavebniObjektPolozkyBaseType {
        
        private bool vsechnyInformaceField;
        
        private bool vsechnyInformaceFieldSpecified;
        
        private bool kodField;
        
        private bool kodFieldSpecified;
        
        private bool nespravnyField;
        
        private bool nespravnyFieldSpecified;
        
        private bool cislaDomovniField;
        
        private bool cislaDomovniFieldSpecified;
        
        private ParcelaPolozkyBaseType identifikacniParcelaField;
        
        private bool typStavebnihoObjektuKodField;
        
        private bool typStavebnihoObjektuKodFieldSpecified;
        
        private CastObcePolozkyBaseType castObceField;
        
        private MomcPolozkyBaseType momcField;
        
        /// <remarks/>
        public bool VsechnyInformace {
            get {
                return this.vsechnyInformaceField;
            }
            set {
                this.vsechnyInformaceField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool VsechnyInformaceSpecified {
            get {
                return this.vsechnyInformaceFieldSpecified;
            }
            set {
                this.vsechnyInformaceFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool Kod {
            get {
                return this.kodField;
            }
            set {
                this.kodField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool KodSpecified {
            get {
                return this.kodFieldSpecified;
            }
            set {
                this.kodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool Nespravny {
            get {
                return this.nespravnyField;
            }
            set {
                this.nespravnyField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool NespravnySpecified {
            get {
                return this.nespravnyFieldSpecified;
            }
            set {
                this.nespravnyFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public bool CislaDomovni {
            get {
                return this.cislaDomovniField;
            }
            set {
                this.cislaDomovniField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool CislaDomovniSpecified {
            get {
                return this.cislaDomovniFieldSpecified;
            }
            set {
                this.cislaDomovniFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public ParcelaPolozkyBaseType IdentifikacniParcela {
            get {
                return this.identifikacniParcelaField;
            }
            set {
                this.identifikacniParcelaField = value;
            }
        }
        
        /// <remarks/>
        public bool TypStavebnihoObjektuKod {
            get {
                return this.typStavebnihoObjektuKodField;
            }
            set {
                this.typStavebnihoObjektuKodField = value;
            }
        }
        
        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool TypStavebnihoObjektuKodSpecified {
            get {
                return this.typStavebnihoObjektuKodFieldSpecified;
            }
            set {
                this.typStavebnihoObjektuKodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public CastObcePolozkyBaseType CastObce {
            get {
                return this.castObceField;
            }
            set {
                this.castObceField = value;
            }
        }
        
        /// <remarks/>
        public MomcPolozkyBaseType Momc {
            get {
                return this.momcField;
            }
            set {
                this.momcField = value;
            }
        }
    }
}

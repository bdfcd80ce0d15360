namespace Syvafen.KZR.ISZR.RuianVyhledejPrvekAdresniMisto2 {
    using System;
    using System.Diagnostics;
    using System.Xml.Serialization;
    using System.Xml.Schema;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="IszrRuianVyhledejPrvekAdresniMisto2Binding", Namespace="urn:cz:isvs:iszr:services:IszrRuianVyhledejPrvekAdresniMisto2:v1")]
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
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractFeatureMemberType))]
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
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OmezeniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MluvnickeCharakteristikyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TransakceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PlatnostDatKType))]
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
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(extended))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(simple))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VyhledejAdresniMistoResponseType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VyhledejAdresniMistoRequestType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaFrontyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrOdpovedAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OdpovedRozhraniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AsyncDotazDataResponseType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BinarniDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IdentifikatorRuianType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AutorizaceType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractObject_Type))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UnitOfMeasureType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractGMLType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAsyncAbstractType))]
    public partial class IszrRuianVyhledejPrvekAdresniMisto2Service : System.Web.Services.Protocols.SoapHttpClientProtocol, Syvafen.Core.Data.IIszrService {
        
        private System.Threading.SendOrPostCallback IszrRuianVyhledejPrvekAdresniMisto2OperationCompleted;
        
        private bool useDefaultCredentialsSetExplicitly;

        public string LastErrResponseString { get; private set; }

        protected override System.Net.WebResponse GetWebResponse(System.Net.WebRequest request) {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Syvafen.IDM.ISZR.Common.GetResponseString(response);
            return response;
        }
        
        /// <remarks/>
        public IszrRuianVyhledejPrvekAdresniMisto2Service() {
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }
        
        /// <remarks/>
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
        
        /// <remarks/>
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
        public event IszrRuianVyhledejPrvekAdresniMisto2CompletedEventHandler IszrRuianVyhledejPrvekAdresniMisto2Completed;
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("IszrRuianVyhledejPrvekAdresniMisto2", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        [return: System.Xml.Serialization.XmlElementAttribute("RuianVyhledejPrvekAdresniMisto2Response", Namespace="urn:cz:isvs:iszr:schemas:IszrRuianVyhledejPrvekAdresniMisto2:v1")]
        public RuianVyhledejPrvekAdresniMisto2ResponseType IszrRuianVyhledejPrvekAdresniMisto2([System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRuianVyhledejPrvekAdresniMisto2:v1")] RuianVyhledejPrvekAdresniMisto2Type RuianVyhledejPrvekAdresniMisto2) {
            object[] results = this.Invoke("IszrRuianVyhledejPrvekAdresniMisto2", new object[] {
                        RuianVyhledejPrvekAdresniMisto2});
            return ((RuianVyhledejPrvekAdresniMisto2ResponseType)(results[0]));
        }
        
        /// <remarks/>
        public void IszrRuianVyhledejPrvekAdresniMisto2Async(RuianVyhledejPrvekAdresniMisto2Type RuianVyhledejPrvekAdresniMisto2) {
            this.IszrRuianVyhledejPrvekAdresniMisto2Async(RuianVyhledejPrvekAdresniMisto2, null);
        }
        
        /// <remarks/>
        public void IszrRuianVyhledejPrvekAdresniMisto2Async(RuianVyhledejPrvekAdresniMisto2Type RuianVyhledejPrvekAdresniMisto2, object userState) {
            if ((this.IszrRuianVyhledejPrvekAdresniMisto2OperationCompleted == null)) {
                this.IszrRuianVyhledejPrvekAdresniMisto2OperationCompleted = new System.Threading.SendOrPostCallback(this.OnIszrRuianVyhledejPrvekAdresniMisto2OperationCompleted);
            }
            this.InvokeAsync("IszrRuianVyhledejPrvekAdresniMisto2", new object[] {
                        RuianVyhledejPrvekAdresniMisto2}, this.IszrRuianVyhledejPrvekAdresniMisto2OperationCompleted, userState);
        }
        
        private void OnIszrRuianVyhledejPrvekAdresniMisto2OperationCompleted(object arg) {
            if ((this.IszrRuianVyhledejPrvekAdresniMisto2Completed != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IszrRuianVyhledejPrvekAdresniMisto2Completed(this, new IszrRuianVyhledejPrvekAdresniMisto2CompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRuianVyhledejPrvekAdresniMisto2:v1")]
    public partial class RuianVyhledejPrvekAdresniMisto2Type : IszrZadostAbstractType {
        
        private RuianVyhledejPrvekAdresniMisto2TypeZadost zadostField;
        
        /// <remarks/>
        public RuianVyhledejPrvekAdresniMisto2TypeZadost Zadost {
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
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:iszr:schemas:IszrRuianVyhledejPrvekAdresniMisto2:v1")]
    public partial class RuianVyhledejPrvekAdresniMisto2TypeZadost {
        
        private VyhledejAdresniMistoDotazType ruianVyhledejPrvekAdresniMisto2DataField;
        
        /// <remarks/>
        public VyhledejAdresniMistoDotazType RuianVyhledejPrvekAdresniMisto2Data {
            get {
                return this.ruianVyhledejPrvekAdresniMisto2DataField;
            }
            set {
                this.ruianVyhledejPrvekAdresniMisto2DataField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:VyhledejAdresniMisto:v2")]
    public partial class VyhledejAdresniMistoDotazType {
        
        private AdresniMistoPodminkaType podminkaField;
        
        private AdresniMistoPolozkyBaseType pozadovaneUdajeField;
        
        /// <remarks/>
        public AdresniMistoPodminkaType Podminka {
            get {
                return this.podminkaField;
            }
            set {
                this.podminkaField = value;
            }
        }
        
        /// <remarks/>
        public AdresniMistoPolozkyBaseType PozadovaneUdaje {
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
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:AdresniMistoPodminka:v2")]
    public partial class AdresniMistoPodminkaType {
        
        private int kodField;

        private bool kodFieldSpecified;

        private int cisloDomovniField;

        private bool cisloDomovniFieldSpecified;

        private int cisloOrientacniField;

        private bool cisloOrientacniFieldSpecified;

        private string cisloOrientacniPismenoField;

        private int pscField;

        private bool pscFieldSpecified;

        private StavebniObjektType stavebniObjektField;

        private UliceType uliceField;

        private int vOKodField;

        private bool vOKodFieldSpecified;

        private MultiSurfacePropertyType ohradaField;
        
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
        public int CisloDomovni {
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
        public int CisloOrientacni {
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
        public string CisloOrientacniPismeno {
            get {
                return this.cisloOrientacniPismenoField;
            }
            set {
                this.cisloOrientacniPismenoField = value;
            }
        }
        
        /// <remarks/>
        public int Psc {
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
        public StavebniObjektType StavebniObjekt {
            get {
                return this.stavebniObjektField;
            }
            set {
                this.stavebniObjektField = value;
            }
        }
        
        /// <remarks/>
        public UliceType Ulice {
            get {
                return this.uliceField;
            }
            set {
                this.uliceField = value;
            }
        }
        
        /// <remarks/>
        public int VOKod {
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
        public MultiSurfacePropertyType Ohrada {
            get {
                return this.ohradaField;
            }
            set {
                this.ohradaField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:StavebniObjekt:v2")]
    public partial class StavebniObjektType {
        
        private int kodField;

        private bool kodFieldSpecified;

        private bool nespravnyField;

        private bool nespravnyFieldSpecified;

        private int[] cislaDomovniField;

        private ParcelaType identifikacniParcelaField;

        private int typStavebnihoObjektuKodField;

        private bool typStavebnihoObjektuKodFieldSpecified;

        private CastObceType castObceField;

        private MomcType momcField;
        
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
        [System.Xml.Serialization.XmlArrayItemAttribute("CisloDomovni", Namespace="urn:cz:isvs:ruian:schemas:CommonTypy:v1", IsNullable=false)]
        public int[] CislaDomovni {
            get {
                return this.cislaDomovniField;
            }
            set {
                this.cislaDomovniField = value;
            }
        }
        
        /// <remarks/>
        public ParcelaType IdentifikacniParcela {
            get {
                return this.identifikacniParcelaField;
            }
            set {
                this.identifikacniParcelaField = value;
            }
        }
        
        /// <remarks/>
        public int TypStavebnihoObjektuKod {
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
        public CastObceType CastObce {
            get {
                return this.castObceField;
            }
            set {
                this.castObceField = value;
            }
        }
        
        /// <remarks/>
        public MomcType Momc {
            get {
                return this.momcField;
            }
            set {
                this.momcField = value;
            }
        }
    }

    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:ruian:schemas:Parcela:v2")]
    public partial class ParcelaType {
        
        private long idField;

        private bool idFieldSpecified;

        private bool nespravnyField;

        private bool nespravnyFieldSpecified;

        private int kmenoveCisloField;

        private bool kmenoveCisloFieldSpecified;

        private int pododdeleniCislaField;

        private bool pododdeleniCislaFieldSpecified;

        private long vymeraParcelyField;

        private bool vymeraParcelyFieldSpecified;

        private int zpusobyVyuzitiPozemkuField;

        private bool zpusobyVyuzitiPozemkuFieldSpecified;

        private int druhCislovaniKodField;

        private bool druhCislovaniKodFieldSpecified;

        private int druhPozemkuKodField;

        private bool druhPozemkuKodFieldSpecified;

        private KatastralniUzemiType katastralniUzemiField;
        
        /// <remarks/>
        public long Id {
            get {
                return this.idField;
            }
            set {
                this.idField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool IdSpecified {
            get {
                return this.idFieldSpecified;
            }
            set {
                this.idFieldSpecified = value;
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
        public int KmenoveCislo {
            get {
                return this.kmenoveCisloField;
            }
            set {
                this.kmenoveCisloField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool KmenoveCisloSpecified {
            get {
                return this.kmenoveCisloFieldSpecified;
            }
            set {
                this.kmenoveCisloFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public int PododdeleniCisla {
            get {
                return this.pododdeleniCislaField;
            }
            set {
                this.pododdeleniCislaField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool PododdeleniCislaSpecified {
            get {
                return this.pododdeleniCislaFieldSpecified;
            }
            set {
                this.pododdeleniCislaFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public long VymeraParcely {
            get {
                return this.vymeraParcelyField;
            }
            set {
                this.vymeraParcelyField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool VymeraParcelySpecified {
            get {
                return this.vymeraParcelyFieldSpecified;
            }
            set {
                this.vymeraParcelyFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public int ZpusobyVyuzitiPozemku {
            get {
                return this.zpusobyVyuzitiPozemkuField;
            }
            set {
                this.zpusobyVyuzitiPozemkuField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool ZpusobyVyuzitiPozemkuSpecified {
            get {
                return this.zpusobyVyuzitiPozemkuFieldSpecified;
            }
            set {
                this.zpusobyVyuzitiPozemkuFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public int DruhCislovaniKod {
            get {
                return this.druhCislovaniKodField;
            }
            set {
                this.druhCislovaniKodField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DruhCislovaniKodSpecified {
            get {
                return this.druhCislovaniKodFieldSpecified;
            }
            set {
                this.druhCislovaniKodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public int DruhPozemkuKod {
            get {
                return this.druhPozemkuKodField;
            }
            set {
                this.druhPozemkuKodField = value;
            }
        }

        /// <remarks/>
        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool DruhPozemkuKodSpecified {
            get {
                return this.druhPozemkuKodFieldSpecified;
            }
            set {
                this.druhPozemkuKodFieldSpecified = value;
            }
        }
        
        /// <remarks/>
        public KatastralniUzemiType KatastralniUzemi {
            get {
                return this.katastralniUzemiField;
            }
            set {
                this.katastralniUzemiField = value;
            }
        }
    }
}

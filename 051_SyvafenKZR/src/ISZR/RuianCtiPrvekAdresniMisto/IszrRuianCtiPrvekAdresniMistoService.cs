namespace Syvafen.KZR.ISZR.RuianCtiPrvekAdresniMisto {
    using System;
    using System.Diagnostics;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Xml.Serialization;
    using System.Web.Services.Protocols;
    using System.Net;
    
    
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="IszrRuianCtiPrvekAdresniMistoBinding", Namespace="urn:cz:isvs:iszr:services:IszrRuianCtiPrvekAdresniMisto:v1")]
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
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_StereoMate_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_ProductionSeries_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Sensor_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Platform_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Initiative_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Series_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_OtherAggregate_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PT_LocaleContainer_PropertyType))]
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
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DS_Association_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_ServiceIdentification_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_DataIdentification_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_DistributionUnits_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_SecurityConstraints_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_LegalConstraints_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_Band_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_ImageDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_CoverageDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_FeatureCatalogueDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_Georectified_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_Georeferenceable_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_VectorSpatialRepresentation_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MD_GridSpatialRepresentation_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RS_ReferenceSystem_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_GeographicDescription_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_SpatialTemporalExtent_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_GeographicBoundingBox_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EX_BoundingPolygon_PropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OmezeniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MluvnickeCharakteristikyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TransakceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaFrontyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CtiAdresniMistoResponseType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CtiAdresniMistoRequestType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AngleChoiceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(GeocentricCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TimeClockPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TimeTopologyComplexPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TemporalCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ImageCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(EngineeringCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DerivedCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProjectedCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(VerticalCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CompoundCRSPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TransformationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ConversionPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PassThroughOperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ConcatenatedOperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(GeneralTransformationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SingleOperationPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatumPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CountPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(QuantityPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CategoryPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BooleanPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoVolumePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoSurfacePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoCurvePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(TopoPointPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(GeometricComplexPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractFeatureMemberType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiSolidPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiSurfacePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiCurvePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiPointPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MultiGeometryPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RingPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(LinearRingPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractMetadataPropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(InlinePropertyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AdresniMistoType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AdresniMistoPolozkyBaseType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AsyncDotazDataResponseType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BinarniDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AutorizaceType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractObject_Type))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UnitOfMeasureType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractMemberType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AbstractGMLType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrOdpovedAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IdentifikatorRuianType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAsyncAbstractType))]
    public partial class IszrRuianCtiPrvekAdresniMistoService : SoapHttpClientProtocol, Syvafen.Core.Data.IIszrService {
        
        private System.Threading.SendOrPostCallback IszrRuianCtiPrvekAdresniMistoOperationCompleted;

        private bool useDefaultCredentialsSetExplicitly;
        
        /// <remarks/>
        public string LastErrResponseString { get; private set; }

        protected override WebResponse GetWebResponse(WebRequest request) {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Syvafen.IDM.ISZR.Common.GetResponseString(response);
            return response;
        }


        /// <remarks/>
        public IszrRuianCtiPrvekAdresniMistoService() {
            if ((this.IsLocalFileSystemWebService(this.Url) == true)) {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            } else {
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
        public event IszrRuianCtiPrvekAdresniMistoCompletedEventHandler IszrRuianCtiPrvekAdresniMistoCompleted;
        
        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("IszrRuianCtiPrvekAdresniMisto", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        [return: System.Xml.Serialization.XmlElementAttribute("RuianCtiPrvekAdresniMistoResponse", Namespace="urn:cz:isvs:iszr:schemas:IszrRuianCtiPrvekAdresniMisto:v1")]
        public RuianCtiPrvekAdresniMistoResponseType IszrRuianCtiPrvekAdresniMisto([System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRuianCtiPrvekAdresniMisto:v1")] RuianCtiPrvekAdresniMistoType RuianCtiPrvekAdresniMisto) {
            object[] results = this.Invoke("IszrRuianCtiPrvekAdresniMisto", new object[] {
                        RuianCtiPrvekAdresniMisto});
            return ((RuianCtiPrvekAdresniMistoResponseType)(results[0]));
        }
        
        /// <remarks/>
        public void IszrRuianCtiPrvekAdresniMistoAsync(RuianCtiPrvekAdresniMistoType RuianCtiPrvekAdresniMisto) {
            this.IszrRuianCtiPrvekAdresniMistoAsync(RuianCtiPrvekAdresniMisto, null);
        }
        
        /// <remarks/>
        public void IszrRuianCtiPrvekAdresniMistoAsync(RuianCtiPrvekAdresniMistoType RuianCtiPrvekAdresniMisto, object userState) {
            if ((this.IszrRuianCtiPrvekAdresniMistoOperationCompleted == null)) {
                this.IszrRuianCtiPrvekAdresniMistoOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIszrRuianCtiPrvekAdresniMistoOperationCompleted);
            }
            this.InvokeAsync("IszrRuianCtiPrvekAdresniMisto", new object[] {
                        RuianCtiPrvekAdresniMisto}, this.IszrRuianCtiPrvekAdresniMistoOperationCompleted, userState);
        }
        
        private void OnIszrRuianCtiPrvekAdresniMistoOperationCompleted(object arg) {
            if ((this.IszrRuianCtiPrvekAdresniMistoCompleted != null)) {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IszrRuianCtiPrvekAdresniMistoCompleted(this, new IszrRuianCtiPrvekAdresniMistoCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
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
}

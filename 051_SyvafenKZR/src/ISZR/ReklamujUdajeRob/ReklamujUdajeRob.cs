/*
 * Maps the SOAP messages of the IszrReklamujUdajeRob operation onto classes that XmlSerializer
 * reads and writes, and provides the client that sends them. A caller builds an
 * IszrReklamujUdajeRobType request and passes it to
 * IszrReklamujUdajeRobService.IszrReklamujUdajeRob or to its Async variant. The request nests data
 * in Zadost, then IszrReklamujUdajeRobData, then NavrhovaneHodnoty, and finally
 * RobZmenObyvateleDataType. The reply comes back as IszrReklamujUdajeRobResponseType. The data
 * classes only hold values in backing fields; their serialization attributes set element names,
 * namespaces, attribute or text placement, nil handling and the accepted derived types. The
 * service also ties the default-credentials setting to whether the endpoint is a localhost
 * high-port URL, and it stores a string derived from each response that passes through
 * GetWebResponse.
 */
using StavType = Syvafen.IDM.ISZR.StavType;

namespace Syvafen.KZR.ISZR.ReklamujUdajeRob
{
  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:reg:schemas:RegTypy:v1")]
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(ZadostInfoIszrType))]
  public class ZadostInfoType : global::Syvafen.IDM.ISZR.Interfaces.IZadostInfoType {
    
    /// <summary>
    /// A value type with no Specified flag, so the serializer always writes CasZadosti; an instance
    /// left unset goes out as DateTime.MinValue.
    /// </summary>
    private System.DateTime casZadostiField;
    
    /// <summary>
    /// Agenda, AgendovaRole and Ovm are declared as xs:NMTOKEN, so their text is expected to
    /// contain no whitespace; the other string members here are plain xs:string.
    /// </summary>
    private string agendaField;
    
    private string agendovaRoleField;
    
    private string ovmField;
    
    /// <summary>
    /// Ais is written only when aisFieldSpecified is true. For example, Ais = 5 with AisSpecified
    /// left false produces no Ais element at all. When reading, the serializer sets the flag to
    /// true if the element is present.
    /// </summary>
    private int aisField;
    
    private bool aisFieldSpecified;
    
    /// <summary>
    /// These string members carry no IsNullable flag, so a null value is simply omitted from the
    /// XML rather than sent as nil.
    /// </summary>
    private string subjektField;
    
    private string uzivatelField;
    
    private string duvodUcelField;
    
    private string agendaZadostIdField;
    
    private string predchoziZadostIdField;
    
    private string iszrZadostIdField;
    
    /// <remarks/>
    public System.DateTime CasZadosti {
      get {
        return this.casZadostiField;
      }
      set {
        this.casZadostiField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
    public string Agenda {
      get {
        return this.agendaField;
      }
      set {
        this.agendaField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
    public string AgendovaRole {
      get {
        return this.agendovaRoleField;
      }
      set {
        this.agendovaRoleField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute(DataType="NMTOKEN")]
    public string Ovm {
      get {
        return this.ovmField;
      }
      set {
        this.ovmField = value;
      }
    }
    
    /// <remarks/>
    public int Ais {
      get {
        return this.aisField;
      }
      set {
        this.aisField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool AisSpecified {
      get {
        return this.aisFieldSpecified;
      }
      set {
        this.aisFieldSpecified = value;
      }
    }
    
    /// <remarks/>
    public string Subjekt {
      get {
        return this.subjektField;
      }
      set {
        this.subjektField = value;
      }
    }
    
    /// <remarks/>
    public string Uzivatel {
      get {
        return this.uzivatelField;
      }
      set {
        this.uzivatelField = value;
      }
    }
    
    /// <remarks/>
    public string DuvodUcel {
      get {
        return this.duvodUcelField;
      }
      set {
        this.duvodUcelField = value;
      }
    }
    
    /// <remarks/>
    public string AgendaZadostId {
      get {
        return this.agendaZadostIdField;
      }
      set {
        this.agendaZadostIdField = value;
      }
    }
    
    /// <remarks/>
    public string PredchoziZadostId {
      get {
        return this.predchoziZadostIdField;
      }
      set {
        this.predchoziZadostIdField = value;
      }
    }
    
    /// <remarks/>
    public string IszrZadostId {
      get {
        return this.iszrZadostIdField;
      }
      set {
        this.iszrZadostIdField = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public class ZadostInfoIszrType : ZadostInfoType, global::Syvafen.IDM.ISZR.Interfaces.IZadostInfoIszrType {
    
    /// <summary>
    /// Extends ZadostInfoType with one optional priority. Because ZadostInfoType lists this class
    /// in XmlInclude, an instance placed where the base type is expected is written with an
    /// xsi:type that names ZadostInfoIszrType in the IszrAbstract namespace. PrioritaAis reaches
    /// the XML only once PrioritaAisSpecified is set to true.
    /// </summary>
    private int prioritaAisField;
    
    private bool prioritaAisFieldSpecified;
    
    /// <remarks/>
    public int PrioritaAis {
      get {
        return this.prioritaAisField;
      }
      set {
        this.prioritaAisField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool PrioritaAisSpecified {
      get {
        return this.prioritaAisFieldSpecified;
      }
      set {
        this.prioritaAisFieldSpecified = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrAbstract:v1")]
  public class AutorizaceType : global::Syvafen.IDM.ISZR.Interfaces.IAutorizaceType {
    
    /// <summary>
    /// Written only while MaximalniPocetZaznamuSpecified is true, so a limit of 0 and an absent
    /// limit can be told apart.
    /// </summary>
    private int maximalniPocetZaznamuField;
    
    private bool maximalniPocetZaznamuFieldSpecified;
    
    /// <summary>
    /// A plain string with no format check in this class; null omits the element.
    /// </summary>
    private string seznamUdajuField;
    
    /// <remarks/>
    public int MaximalniPocetZaznamu {
      get {
        return this.maximalniPocetZaznamuField;
      }
      set {
        this.maximalniPocetZaznamuField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool MaximalniPocetZaznamuSpecified {
      get {
        return this.maximalniPocetZaznamuFieldSpecified;
      }
      set {
        this.maximalniPocetZaznamuFieldSpecified = value;
      }
    }
    
    /// <remarks/>
    public string SeznamUdaju {
      get {
        return this.seznamUdajuField;
      }
      set {
        this.seznamUdajuField = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0")]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Web.Services.WebServiceBindingAttribute(Name="IszrReklamujUdajeRobBinding", Namespace="urn:cz:isvs:iszr:services:IszrReklamujUdajeRob:v1")]
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrDotazyDataResponseType))]
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrOdpovedAbstractType))]
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(IdentifikatorRuianType))]
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(ObcanstviZmenaType))]
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(DokladZmenaType))]
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(MistoUmrtiType))]
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(MistoNarozeniType))]
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(DorucovaciAdresaType))]
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrReklamujUdajeRobDataType))]
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(ZadostInfoType))]
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAsyncAbstractType))]
  public class IszrReklamujUdajeRobService : global::System.Web.Services.Protocols.SoapHttpClientProtocol, global::Syvafen.Core.Data.IIszrService {
    
    /// <summary>
    /// Created on the first async call and reused afterwards, so every later call posts its
    /// completion through the same delegate to OnIszrReklamujUdajeRobOperationCompleted.
    /// </summary>
    private global::System.Threading.SendOrPostCallback IszrReklamujUdajeRobOperationCompleted;
    
    /// <summary>
    /// While this is false, the Url setter may switch UseDefaultCredentials off when the endpoint
    /// moves away from a localhost high-port URL. Once it is true, credentials are left as they
    /// are.
    /// </summary>
    private bool useDefaultCredentialsSetExplicitly;

    public string LastErrResponseString { get; private set; }

    /// <summary>
    /// Overrides the protocol hook that fetches each HTTP response. The result of
    /// Common.GetResponseString for that response is stored in LastErrResponseString before the
    /// SOAP reply is parsed, and the response object is returned as received. If
    /// base.GetWebResponse throws, the property keeps its previous value.
    /// </summary>
    protected override System.Net.WebResponse GetWebResponse(System.Net.WebRequest request)
    {
      var response = base.GetWebResponse(request);
      LastErrResponseString = global::Syvafen.IDM.ISZR.Common.GetResponseString(response);
      return response;
    }

    /// <remarks/>
    public IszrReklamujUdajeRobService() {
      // The constructor consults the base Url. For a localhost URL on port 1024 or above, default
      // credentials are switched on but marked as not explicitly chosen, so a later move to a
      // remote Url can undo them. For any other value, including null or empty, the flag becomes
      // true and the Url setter will never change credentials.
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
        // UseDefaultCredentials is cleared only when all three conditions hold: the current Url is
        // local, credentials were never set explicitly, and the new value is not local. For
        // example, moving from localhost on port 8080 to a remote host clears it, while moving to
        // localhost on port 9000 leaves it on.
        if ((((this.IsLocalFileSystemWebService(base.Url) == true) 
                    && (this.useDefaultCredentialsSetExplicitly == false)) 
                    && (this.IsLocalFileSystemWebService(value) == false))) {
          // This goes through base, so the explicit flag stays false, unlike a write through the
          // public UseDefaultCredentials setter.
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
        // Any assignment, even false, marks the choice as explicit, which stops the Url setter
        // from overriding it later.
        base.UseDefaultCredentials = value;
        this.useDefaultCredentialsSetExplicitly = true;
      }
    }
    
    /// <remarks/>
    public event IszrReklamujUdajeRobCompletedEventHandler IszrReklamujUdajeRobCompleted;
    
    /// <remarks/>
    [global::System.Web.Services.Protocols.SoapDocumentMethodAttribute("IszrReklamujUdajeRob", Use=global::System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=global::System.Web.Services.Protocols.SoapParameterStyle.Bare)]
    [return: global::System.Xml.Serialization.XmlElementAttribute("IszrReklamujUdajeRobResponse", Namespace="urn:cz:isvs:iszr:schemas:IszrReklamujUdajeRob:v1")]
    public IszrReklamujUdajeRobResponseType IszrReklamujUdajeRob([global::System.Xml.Serialization.XmlElementAttribute("IszrReklamujUdajeRob", Namespace="urn:cz:isvs:iszr:schemas:IszrReklamujUdajeRob:v1")] IszrReklamujUdajeRobType IszrReklamujUdajeRob1) {
      // The Bare parameter style makes the request object itself the IszrReklamujUdajeRob body
      // element. The single IszrReklamujUdajeRobResponse element comes back as results[0]. A SOAP
      // fault or a transport failure surfaces as an exception from Invoke rather than as a return
      // value.
      object[] results = this.Invoke("IszrReklamujUdajeRob", new object[] {
                    IszrReklamujUdajeRob1});
      return ((IszrReklamujUdajeRobResponseType)(results[0]));
    }
    
    /// <remarks/>
    public void IszrReklamujUdajeRobAsync(IszrReklamujUdajeRobType IszrReklamujUdajeRob1) {
      // Completion handlers for calls made through this overload receive a null UserState.
      this.IszrReklamujUdajeRobAsync(IszrReklamujUdajeRob1, null);
    }
    
    /// <remarks/>
    public void IszrReklamujUdajeRobAsync(IszrReklamujUdajeRobType IszrReklamujUdajeRob1, object userState) {
      // The callback is built once and then cached in the field.
      if ((this.IszrReklamujUdajeRobOperationCompleted == null)) {
        this.IszrReklamujUdajeRobOperationCompleted = new global::System.Threading.SendOrPostCallback(this.OnIszrReklamujUdajeRobOperationCompleted);
      }
      // Returns at once. The result arrives later through the cached callback, which raises
      // IszrReklamujUdajeRobCompleted.
      this.InvokeAsync("IszrReklamujUdajeRob", new object[] {
                    IszrReklamujUdajeRob1}, this.IszrReklamujUdajeRobOperationCompleted, userState);
    }
    
    private void OnIszrReklamujUdajeRobOperationCompleted(object arg) {
      // When nothing is subscribed, the completion is not reported anywhere, including any Error
      // it carries.
      if ((this.IszrReklamujUdajeRobCompleted != null)) {
        global::System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((global::System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
        // Results, Error, Cancelled and UserState from the generic args are passed into the typed
        // event args, which expose the reply to the handler.
        this.IszrReklamujUdajeRobCompleted(this, new IszrReklamujUdajeRobCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
      }
    }
    
    /// <remarks/>
    public new void CancelAsync(object userState) {
      // Hides the base method and forwards to it unchanged; cancelling uses the userState that was
      // given to IszrReklamujUdajeRobAsync.
      base.CancelAsync(userState);
    }
    
    private bool IsLocalFileSystemWebService(string url) {
      // Null or empty counts as not local, which also avoids building a Uri from nothing.
      if (((url == null) 
                  || (url == string.Empty))) {
        return false;
      }
      // A relative or malformed string makes the Uri constructor throw UriFormatException, which
      // propagates to the constructor or Url setter that called this method.
      System.Uri wsUri = new System.Uri(url);
      // Local means the host name is localhost, compared case-insensitively, and the port is 1024
      // or higher. A localhost URL on port 8080 is local. A plain localhost URL over http resolves
      // to port 80 and is not local. A loopback IP literal is not local either, because only the
      // host name is compared.
      if (((wsUri.Port >= 1024) 
                  && (string.Compare(wsUri.Host, "localHost", global::System.StringComparison.OrdinalIgnoreCase) == 0))) {
        return true;
      }
      return false;
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrReklamujUdajeRob:v1")]
  public class IszrReklamujUdajeRobType : IszrZadostAifoIdAdrAbstractType {
    
    /// <summary>
    /// The operation's payload, added on top of the members inherited from
    /// IszrZadostAifoIdAdrAbstractType.
    /// </summary>
    private IszrReklamujUdajeRobTypeZadost zadostField;
    
    /// <remarks/>
    public IszrReklamujUdajeRobTypeZadost Zadost {
      get {
        return this.zadostField;
      }
      set {
        this.zadostField = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:iszr:schemas:IszrReklamujUdajeRob:v1")]
  public class IszrReklamujUdajeRobTypeZadost {
    
    /// <summary>
    /// IszrReklamujUdajeRobTypeZadost maps an anonymous schema type, so it appears only as the
    /// content of the Zadost element and never as a named XML type.
    /// </summary>
    private IszrReklamujUdajeRobDataType1 iszrReklamujUdajeRobDataField;
    
    /// <remarks/>
    public IszrReklamujUdajeRobDataType1 IszrReklamujUdajeRobData {
      get {
        return this.iszrReklamujUdajeRobDataField;
      }
      set {
        this.iszrReklamujUdajeRobDataField = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(TypeName="IszrReklamujUdajeRobDataType", Namespace="urn:cz:isvs:iszr:schemas:IszrReklamujUdajeRob:v1")]
  public class IszrReklamujUdajeRobDataType1 : IszrReklamujUdajeRobDataType {
    
    /// <summary>
    /// Through TypeName this class is called IszrReklamujUdajeRobDataType in XML; the "1" suffix
    /// keeps its C# name apart from the base class of that name. It adds the proposed values to
    /// what the base carries.
    /// </summary>
    private IszrReklamujUdajeRobDataTypeNavrhovaneHodnoty navrhovaneHodnotyField;
    
    /// <remarks/>
    public IszrReklamujUdajeRobDataTypeNavrhovaneHodnoty NavrhovaneHodnoty {
      get {
        return this.navrhovaneHodnotyField;
      }
      set {
        this.navrhovaneHodnotyField = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:iszr:schemas:IszrReklamujUdajeRob:v1")]
  public class IszrReklamujUdajeRobDataTypeNavrhovaneHodnoty {
    
    /// <summary>
    /// Another anonymous wrapper, holding the single block of proposed changes to a person's data.
    /// </summary>
    private RobZmenObyvateleDataType robZmenObyvateleDataField;
    
    /// <remarks/>
    public RobZmenObyvateleDataType RobZmenObyvateleData {
      get {
        return this.robZmenObyvateleDataField;
      }
      set {
        this.robZmenObyvateleDataField = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobEditaceData:v1")]
  public class RobZmenObyvateleDataType {
    
    /// <summary>
    /// Members marked IsNullable=true are written as an element with xsi:nil="true" when null,
    /// rather than being left out. A null reference member without that flag is simply omitted.
    /// </summary>
    private AdresaPobytuStavType adresaPobytuField;
    
    private LokalniAifoStavType aifoField;
    
    /// <summary>
    /// The serializer writes this as base64 text; a null array omits the element.
    /// </summary>
    private byte[] aifoKontrolaTypeField;
    
    private DatovaSchrankaStavType datovaSchrankaField;
    
    private DatumNarozeniStavType datumNarozeniField;
    
    private DatumPravniMociUmrtiStavType datumPravniMociUmrtiField;
    
    private DatumUmrtiStavType datumUmrtiField;
    
    private DorucovaciAdresaStavType dorucovaciAdresaField;
    
    private JmenoStavType jmenoField;
    
    private MistoNarozeniStavType mistoNarozeniField;
    
    private MistoUmrtiStavType mistoUmrtiField;
    
    private PrijmeniStavType prijmeniField;
    
    private TypOsobyType typOsobyField;
    
    /// <summary>
    /// Doklady and Obcanstvi put XmlElement on an array, so each entry becomes its own sibling
    /// element with no wrapper. Two Doklady entries yield two consecutive Doklady elements, and a
    /// null or empty array yields none.
    /// </summary>
    private DokladZmenaStavType[] dokladyField;
    
    private ObcanstviZmenaStavType[] obcanstviField;
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
    public AdresaPobytuStavType AdresaPobytu {
      get {
        return this.adresaPobytuField;
      }
      set {
        this.adresaPobytuField = value;
      }
    }
    
    /// <remarks/>
    public LokalniAifoStavType Aifo {
      get {
        return this.aifoField;
      }
      set {
        this.aifoField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute(DataType="base64Binary")]
    public byte[] AifoKontrolaType {
      get {
        return this.aifoKontrolaTypeField;
      }
      set {
        this.aifoKontrolaTypeField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
    public DatovaSchrankaStavType DatovaSchranka {
      get {
        return this.datovaSchrankaField;
      }
      set {
        this.datovaSchrankaField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
    public DatumNarozeniStavType DatumNarozeni {
      get {
        return this.datumNarozeniField;
      }
      set {
        this.datumNarozeniField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
    public DatumPravniMociUmrtiStavType DatumPravniMociUmrti {
      get {
        return this.datumPravniMociUmrtiField;
      }
      set {
        this.datumPravniMociUmrtiField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
    public DatumUmrtiStavType DatumUmrti {
      get {
        return this.datumUmrtiField;
      }
      set {
        this.datumUmrtiField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
    public DorucovaciAdresaStavType DorucovaciAdresa {
      get {
        return this.dorucovaciAdresaField;
      }
      set {
        this.dorucovaciAdresaField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
    public JmenoStavType Jmeno {
      get {
        return this.jmenoField;
      }
      set {
        this.jmenoField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
    public MistoNarozeniStavType MistoNarozeni {
      get {
        return this.mistoNarozeniField;
      }
      set {
        this.mistoNarozeniField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
    public MistoUmrtiStavType MistoUmrti {
      get {
        return this.mistoUmrtiField;
      }
      set {
        this.mistoUmrtiField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute(IsNullable=true)]
    public PrijmeniStavType Prijmeni {
      get {
        return this.prijmeniField;
      }
      set {
        this.prijmeniField = value;
      }
    }
    
    /// <remarks/>
    public TypOsobyType TypOsoby {
      get {
        return this.typOsobyField;
      }
      set {
        this.typOsobyField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute("Doklady")]
    public DokladZmenaStavType[] Doklady {
      get {
        return this.dokladyField;
      }
      set {
        this.dokladyField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute("Obcanstvi")]
    public ObcanstviZmenaStavType[] Obcanstvi {
      get {
        return this.obcanstviField;
      }
      set {
        this.obcanstviField = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:rob:schemas:RobTypy:v1")]
  public class AdresaPobytuStavType {
    
    /// <summary>
    /// stav and zmenaCas become XML attributes of the element, and Value becomes its text. So a
    /// Value of 42 with both Specified flags false serializes as an element with no attributes
    /// whose whole content is 42.
    /// </summary>
    private StavType stavField;
    
    private bool stavFieldSpecified;
    
    private System.DateTime zmenaCasField;
    
    private bool zmenaCasFieldSpecified;
    
    /// <summary>
    /// Value has no Specified flag, so the text is always written and is 0 when unset.
    /// </summary>
    private int valueField;
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlAttributeAttribute()]
    public StavType stav {
      get {
        return this.stavField;
      }
      set {
        this.stavField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool stavSpecified {
      get {
        return this.stavFieldSpecified;
      }
      set {
        this.stavFieldSpecified = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlAttributeAttribute()]
    public System.DateTime zmenaCas {
      get {
        return this.zmenaCasField;
      }
      set {
        this.zmenaCasField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlIgnoreAttribute()]
    public bool zmenaCasSpecified {
      get {
        return this.zmenaCasFieldSpecified;
      }
      set {
        this.zmenaCasFieldSpecified = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlTextAttribute()]
    public int Value {
      get {
        return this.valueField;
      }
      set {
        this.valueField = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrTypy:v1")]
  public class IszrAplikacniStatusType {
    
    /// <summary>
    /// One overall result code for the call, followed by zero or more VysledekDetail elements, each
    /// pairing a subcode with a text description.
    /// </summary>
    private VysledekKodType vysledekIszrKodTypeField;
    
    private IszrAplikacniStatusTypeVysledekDetail[] vysledekDetailField;
    
    /// <remarks/>
    public VysledekKodType VysledekIszrKodType {
      get {
        return this.vysledekIszrKodTypeField;
      }
      set {
        this.vysledekIszrKodTypeField = value;
      }
    }
    
    /// <remarks/>
    [global::System.Xml.Serialization.XmlElementAttribute("VysledekDetail")]
    public IszrAplikacniStatusTypeVysledekDetail[] VysledekDetail {
      get {
        return this.vysledekDetailField;
      }
      set {
        this.vysledekDetailField = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(AnonymousType=true, Namespace="urn:cz:isvs:iszr:schemas:IszrTypy:v1")]
  public class IszrAplikacniStatusTypeVysledekDetail {
    
    private VysledekSubKodIszrType vysledekSubKodField;
    
    private string vysledekPopisField;
    
    /// <remarks/>
    public VysledekSubKodIszrType VysledekSubKod {
      get {
        return this.vysledekSubKodField;
      }
      set {
        this.vysledekSubKodField = value;
      }
    }
    
    /// <remarks/>
    public string VysledekPopis {
      get {
        return this.vysledekPopisField;
      }
      set {
        this.vysledekPopisField = value;
      }
    }
  }

  /// <remarks/>
  [global::System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0")]
  [global::System.SerializableAttribute()]
  [global::System.Diagnostics.DebuggerStepThroughAttribute()]
  [global::System.ComponentModel.DesignerCategoryAttribute("code")]
  [global::System.Xml.Serialization.XmlTypeAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrDotazyData:v1")]
  [global::System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrReklamujUdajeRobDataResponseType))]
  public abstract class IszrDotazyDataResponseType {
    
    /// <summary>
    /// Abstract base for query responses. The XmlInclude above lets the serializer read or write
    /// the IszrReklamujUdajeRobDataResponseType subclass when an element carries that xsi:type.
    /// </summary>
    private IszrAplikacniStatusType iszrAplikacniStatusField;
    
    /// <remarks/>
    public IszrAplikacniStatusType IszrAplikacniStatus {
      get {
        return this.iszrAplikacniStatusField;
      }
      set {
        this.iszrAplikacniStatusField = value;
      }
    }
  }
}

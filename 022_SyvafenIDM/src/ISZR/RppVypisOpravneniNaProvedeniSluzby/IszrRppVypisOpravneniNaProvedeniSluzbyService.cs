using System.Diagnostics;
using System.Xml.Serialization;
using System;
using System.Net;
using System.Web.Services.Protocols;
using System.Web.Services;
using System.ComponentModel;

namespace Syvafen.IDM.ISZR.RppVypisOpravneniNaProvedeniSluzby
{
    /// <remarks/>
    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Web.Services.WebServiceBindingAttribute(Name="IszrRppVypisOpravneniNaProvedeniSluzbyBinding", Namespace="urn:cz:isvs:iszr:services:IszrRppVypisOpravneniNaProvedeniSluzby:v1")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisAgendu6DataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamOvmSpuu2DataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamAisAgendaDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisUdajAgendyDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisOpravneniRidiciDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamOpravneniDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSluzbuVs2DataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamUdajuAgendy2DataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamPusobnostiOvm3DataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisPusobnostOvm6DataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisOvmSpuu3DataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisOpravneni2DataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisKategoriiOvmSpuu2DataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppCtiZmenyUdajuAgendyDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppCtiZmenyAisAgendaDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppCtiZmenyOpravneniDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppCtiNeplatnaOpravneniDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppCtiOpravneniDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisPusobnostOvm5DataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisAgendu5DataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppCtiZmenySluzebVsDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamSluzebVsDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSluzbuVsDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamUdajuAgendyDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisAgendu3DataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisUkonNaZadostDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisOvmSpuu2DataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamPusobnostiOvm2DataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisOpravneniPoskytovaniDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisOpravneniKonzumaceDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamZmenOpravneniDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppCtiEditoraOvmSpuuDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamOvmSpuuDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamKategoriiOvmSpuuDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisOvmSpuuDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisKategoriiOvmSpuuDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppCtiZmenyOvmSpuuDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisVyuzitiRocniDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppCtiEditoraDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisOpravneniDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSlaDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamSlaDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSluzbuDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamSluzebDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisPusobnostOvmDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamPusobnostiOvmDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamPravnichPredpisuDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisProcesniModelDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamProcesnichModeluDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamRozhodnutiDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisRozhodnutiDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisAgenduDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisSeznamAgendDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppCtiZmenyDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppVypisVyuzitiRefUdajuDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppDotazyDataResponseAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OdpovedRozhraniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AsyncDotazDataResponseType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(BinarniDataType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AutorizaceType1))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProcesniModelAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SluzbaAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PolozkaFrontyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrOdpovedAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(NavrhovanaHodnotaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PusobnostSpuuVAgendeType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RegistrujiciOvmType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MaticeUdajeSkupinyType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MaticeNesprOpravneniType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MaticeOpravneniUdajType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MaticeOpravneniKCinnostiType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MaticeOpravneniKOvmType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MaticeAisVykonavajiciType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PravoPovinnostType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZmenaAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AgendaAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PusobnostOvmAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AkceSekceType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MaUdajType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MaSluzbyVsType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AgendaEditType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZakladniIdentifikaceStavType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AgendaZmenaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(KompletniSpuuZmenaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(KompletniOvmZmenaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SpuuZapisType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatovaSchrankaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OvmZapisType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(KategorieSpuuZapisType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(KategorieOvmZapisType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(KategorieSpuuZmenaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(KategorieOvmZmenaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AgendaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SeznamyPolozekCiselnikuOperaceUType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(InformacniSystemAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SeznamyPolozekCiselnikuType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UdajAisEditType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OpravneniAisAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CinnostAgendyAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IsEditType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UdajAisType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CinnostAgendySluzbyEditType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MetrikaSlaEditType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RozhodnutiEditAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PravniPredpisEditAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZadostInfoType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAsyncAbstractType))]
    public partial class IszrRppVypisOpravneniNaProvedeniSluzbyService : System.Web.Services.Protocols.SoapHttpClientProtocol, Core.Data.IIszrService
    {
        public string LastErrResponseString { get; private set; }
        protected override WebResponse GetWebResponse(WebRequest request)
        {
            var response = base.GetWebResponse(request);
            LastErrResponseString = Common.GetResponseString(response);
            return response;
        }

        private System.Threading.SendOrPostCallback IszrRppVypisOpravneniNaProvedeniSluzbyOperationCompleted;

        private bool useDefaultCredentialsSetExplicitly;

        /// <remarks/>
        public IszrRppVypisOpravneniNaProvedeniSluzbyService()
        {
            if ((this.IsLocalFileSystemWebService(this.Url) == true))
            {
                this.UseDefaultCredentials = true;
                this.useDefaultCredentialsSetExplicitly = false;
            }
            else
            {
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }

        public new string Url
        {
            get
            {
                return base.Url;
            }
            set
            {
                if ((((this.IsLocalFileSystemWebService(base.Url) == true)
                            && (this.useDefaultCredentialsSetExplicitly == false))
                            && (this.IsLocalFileSystemWebService(value) == false)))
                {
                    base.UseDefaultCredentials = false;
                }
                base.Url = value;
            }
        }

        public new bool UseDefaultCredentials
        {
            get
            {
                return base.UseDefaultCredentials;
            }
            set
            {
                base.UseDefaultCredentials = value;
                this.useDefaultCredentialsSetExplicitly = true;
            }
        }

        /// <remarks/>
        public event IszrRppVypisOpravneniNaProvedeniSluzbyCompletedEventHandler IszrRppVypisOpravneniNaProvedeniSluzbyCompleted;

        /// <remarks/>
        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("IszrRppVypisOpravneniNaProvedeniSluzby", Use=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle=System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        [return: System.Xml.Serialization.XmlElementAttribute("RppVypisOpravneniNaProvedeniSluzbyResponse", Namespace="urn:cz:isvs:iszr:schemas:IszrRppVypisOpravneniNaProvedeniSluzby:v1")]
        public RppVypisOpravneniNaProvedeniSluzbyResponseType IszrRppVypisOpravneniNaProvedeniSluzby([System.Xml.Serialization.XmlElementAttribute(Namespace="urn:cz:isvs:iszr:schemas:IszrRppVypisOpravneniNaProvedeniSluzby:v1")] RppVypisOpravneniNaProvedeniSluzbyType RppVypisOpravneniNaProvedeniSluzby)
        {
            object[] results = this.Invoke("IszrRppVypisOpravneniNaProvedeniSluzby", new object[] {
                        RppVypisOpravneniNaProvedeniSluzby});
            return ((RppVypisOpravneniNaProvedeniSluzbyResponseType)(results[0]));
        }

        /// <remarks/>
        public void IszrRppVypisOpravneniNaProvedeniSluzbyAsync(RppVypisOpravneniNaProvedeniSluzbyType RppVypisOpravneniNaProvedeniSluzby)
        {
            this.IszrRppVypisOpravneniNaProvedeniSluzbyAsync(RppVypisOpravneniNaProvedeniSluzby, null);
        }

        /// <remarks/>
        public void IszrRppVypisOpravneniNaProvedeniSluzbyAsync(RppVypisOpravneniNaProvedeniSluzbyType RppVypisOpravneniNaProvedeniSluzby, object userState)
        {
            if ((this.IszrRppVypisOpravneniNaProvedeniSluzbyOperationCompleted == null))
            {
                this.IszrRppVypisOpravneniNaProvedeniSluzbyOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIszrRppVypisOpravneniNaProvedeniSluzbyOperationCompleted);
            }
            this.InvokeAsync("IszrRppVypisOpravneniNaProvedeniSluzby", new object[] {
                        RppVypisOpravneniNaProvedeniSluzby}, this.IszrRppVypisOpravneniNaProvedeniSluzbyOperationCompleted, userState);
        }

        private void OnIszrRppVypisOpravneniNaProvedeniSluzbyOperationCompleted(object arg)
        {
            if ((this.IszrRppVypisOpravneniNaProvedeniSluzbyCompleted != null))
            {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IszrRppVypisOpravneniNaProvedeniSluzbyCompleted(this, new IszrRppVypisOpravneniNaProvedeniSluzbyCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

        /// <remarks/>
        public new void CancelAsync(object userState)
        {
            base.CancelAsync(userState);
        }

        private bool IsLocalFileSystemWebService(string url)
        {
            if (((url == null)
                        || (url == string.Empty)))
            {
                return false;
            }
            System.Uri wsUri = new System.Uri(url);
            if (((wsUri.Port >= 1024)
                        && (string.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) == 0)))
            {
                return true;
            }
            return false;
        }
    }
}

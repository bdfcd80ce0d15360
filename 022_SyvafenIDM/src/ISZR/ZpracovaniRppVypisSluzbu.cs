using Syvafen.Core.Data;
using Syvafen.Core.Exceptions;
using Syvafen.IDM.Business;
using System;

using RppVypisSluzbuOperaceTypeZadost = Syvafen.IDM.ISZR.RppVypisSluzbu.RppVypisSluzbuTypeZadost;
using RppVypisSluzbuOperaceRequestType = Syvafen.IDM.ISZR.RppVypisSluzbu.RppVypisSluzbuType;
using RppVypisSluzbuOperaceResponseType = Syvafen.IDM.ISZR.RppVypisSluzbu.RppVypisSluzbuResponseType;
using RppVypisSluzbuDataType = Syvafen.IDM.ISZR.RppVypisSluzbu.RppVypisSluzbuDataType;
using IszrIsService = Syvafen.IDM.ISZR.RppVypisSluzbu.IszrRppVypisSluzbuService;

namespace
Syvafen.IDM.ISZR
{
    /// <summary>
    /// Operace pro načtení seznamu služeb
    /// </summary>
    public class ZpracovaniRppVypisSluzbu
    {
        /// <param name="kodAgendy">max 15 znaků</param>
        /// <param name="kodCinnosti">max 15 znaků</param>
        /// <param name="sluzba">max 15 znaků</param>
        /// <param name="verzeSluzby">max 10 znaků</param>
        /// <exception cref="ArgumentNullException"></exception>
        /// <exception cref="ArgumentOutOfRangeException"></exception>
        /// <exception cref="EGONException"></exception>
        public static RppVypisSluzbuOperaceResponseType PosliZadost(PrihlasovaciToken prihlasovaciToken, string kodAgendy, string kodCinnosti, string sluzba, string verzeSluzby)
        {
            if (prihlasovaciToken == null)
                throw new ArgumentNullException("prihlasovaciToken");
            if (string.IsNullOrEmpty(kodAgendy))
                throw new ArgumentNullException("kodAgendy");
            if (string.IsNullOrEmpty(kodCinnosti))
                throw new ArgumentNullException("kodCinnosti");
            if (string.IsNullOrEmpty(sluzba))
                throw new ArgumentNullException("sluzba");
            if (string.IsNullOrEmpty(verzeSluzby))
                throw new ArgumentNullException("verzeSluzby");
            if (kodAgendy.Length > 15)
                throw new ArgumentOutOfRangeException("kodAgendy", "max 15 znaků");
            if (kodCinnosti.Length > 15)
                throw new ArgumentOutOfRangeException("kodCinnosti", "max 15 znaků");
            if (sluzba.Length > 15)
                throw new ArgumentOutOfRangeException("sluzba", "max 15 znaků");
            if (verzeSluzby.Length > 10)
                throw new ArgumentOutOfRangeException("verzeSluzby", "max 10 znaků");

            var ws = new IszrIsService();

            RppVypisSluzbuOperaceResponseType response;

            RppVypisSluzbuOperaceRequestType request = new RppVypisSluzbuOperaceRequestType();
            request.Zadost = new RppVypisSluzbuOperaceTypeZadost();
            request.Zadost.RppVypisSluzbuData = new RppVypisSluzbuDataType();
            request.Zadost.RppVypisSluzbuData.KodSluzby = sluzba;
            request.Zadost.RppVypisSluzbuData.VerzeSluzby = verzeSluzby;

            // načtení subjektu + DS + OVM pro ZadostInfo
            var zadostInfo = (ZadostInfoIszrType)Spol.VytvorZadostInfoWS(prihlasovaciToken, kodAgendy, kodCinnosti, enRegistr.RPP, "Načtení oprávnění", "E136", false, ws);

            request.ZadostInfo = new RppVypisSluzbu.ZadostInfoIszrType()
            {
                Agenda = zadostInfo.Agenda,
                AgendaZadostId = zadostInfo.AgendaZadostId,
                AgendovaRole = zadostInfo.AgendovaRole,
                AisSpecified = zadostInfo.AisSpecified,
                Ais = zadostInfo.Ais,
                CasZadosti = zadostInfo.CasZadosti,
                DuvodUcel = zadostInfo.DuvodUcel,
                IszrZadostId = zadostInfo.IszrZadostId,
                Ovm = zadostInfo.Ovm,
                PredchoziZadostId = zadostInfo.PredchoziZadostId,
                PrioritaAis = zadostInfo.PrioritaAis,
                PrioritaAisSpecified = zadostInfo.PrioritaAisSpecified,
                Subjekt = zadostInfo.Subjekt,
                Uzivatel = zadostInfo.Uzivatel
            };
            try
            {

                response = ws.IszrRppVypisSluzbu(request);

            }
            catch (Exception ex)
            {
                Common.UlozLog(request, ws);
                LogProvozni.DoplneniInformaceDoExistujicihoLogProvozniLogovaniChybyWS(prihlasovaciToken, new Guid(request.ZadostInfo.AgendaZadostId), ex.ToString());
                throw new EGONException("E136", ex, ws);
            }

            Common.UlozLog(request, response);

            ZpracujOdpoved(prihlasovaciToken, response);

            return response;
        }

        /// <summary>
        /// Zpracovává základní atributy odpovědi
        /// </summary>
        public static void ZpracujOdpoved(PrihlasovaciToken prihlasovaciToken, RppVypisSluzbuOperaceResponseType response)
        {
            LogProvozni.DoplneniInformaceDoExistujicihoLogProvozni(prihlasovaciToken, response.OdpovedInfo, false);
        }
    }
}

namespace
Syvafen.IDM.ISZR.RppVypisSluzbu
{
    using System.Diagnostics;
    using System.Web.Services;
    using System.ComponentModel;
    using System.Web.Services.Protocols;
    using System;
    using System.Net;
    using System.Xml.Serialization;


    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9037.0")]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RegistrujiciOvmType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(DatovaSchrankaType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(InformacniSystemAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(MetrikaSlaEditType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(SluzbaAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PusobnostOvmAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ProcesniModelAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(PravoPovinnostType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(UdajAisType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(OpravneniAisAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(CinnostAgendyAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IsEditType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(AgendaAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZmenaAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RozhodnutiEditAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(RppDotazyDataResponseAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrOdpovedAbstractType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(ZadostInfoType))]
    [System.Xml.Serialization.XmlIncludeAttribute(typeof(IszrZadostAsyncAbstractType))]
    [System.Web.Services.WebServiceBindingAttribute(Name = "IszrRppVypisSluzbuBinding", Namespace = "urn:cz:isvs:iszr:services:IszrRppVypisSluzbu:v1")]
    public class IszrRppVypisSluzbuService : System.Web.Services.Protocols.SoapHttpClientProtocol, IIszrService
    {

        private System.Threading.SendOrPostCallback IszrRppVypisSluzbuOperationCompleted;

        private bool useDefaultCredentialsSetExplicitly;

        public string LastErrResponseString { get; private set; }
        protected override WebResponse GetWebResponse(WebRequest request)
        {
            var result = base.GetWebResponse(request);
            LastErrResponseString = Common.GetResponseString(result);
            return result;
        }

        public IszrRppVypisSluzbuService()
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

        public event IszrRppVypisSluzbuCompletedEventHandler IszrRppVypisSluzbuCompleted;

        [System.Web.Services.Protocols.SoapDocumentMethodAttribute("IszrRppVypisSluzbu", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = System.Web.Services.Protocols.SoapParameterStyle.Bare)]
        [return: System.Xml.Serialization.XmlElementAttribute("RppVypisSluzbuResponse", Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSluzbu:v1")]
        public RppVypisSluzbuResponseType IszrRppVypisSluzbu([System.Xml.Serialization.XmlElementAttribute(Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSluzbu:v1")] RppVypisSluzbuType RppVypisSluzbu)
        {
            object[] results = this.Invoke("IszrRppVypisSluzbu", new object[] {
                    RppVypisSluzbu});
            return ((RppVypisSluzbuResponseType)(results[0]));
        }

        public void IszrRppVypisSluzbuAsync(RppVypisSluzbuType RppVypisSluzbu)
        {
            this.IszrRppVypisSluzbuAsync(RppVypisSluzbu, null);
        }

        public void IszrRppVypisSluzbuAsync(RppVypisSluzbuType RppVypisSluzbu, object userState)
        {
            if ((this.IszrRppVypisSluzbuOperationCompleted == null))
            {
                this.IszrRppVypisSluzbuOperationCompleted = new System.Threading.SendOrPostCallback(this.OnIszrRppVypisSluzbuOperationCompleted);
            }
            this.InvokeAsync("IszrRppVypisSluzbu", new object[] {
                    RppVypisSluzbu}, this.IszrRppVypisSluzbuOperationCompleted, userState);
        }

        private void OnIszrRppVypisSluzbuOperationCompleted(object arg)
        {
            if ((this.IszrRppVypisSluzbuCompleted != null))
            {
                System.Web.Services.Protocols.InvokeCompletedEventArgs invokeArgs = ((System.Web.Services.Protocols.InvokeCompletedEventArgs)(arg));
                this.IszrRppVypisSluzbuCompleted(this, new IszrRppVypisSluzbuCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState));
            }
        }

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

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSluzbu:v1")]
    public partial class RppVypisSluzbuType : IszrZadostAbstractType
    {

        private RppVypisSluzbuTypeZadost zadostField;

        public RppVypisSluzbuTypeZadost Zadost
        {
            get
            {
                return this.zadostField;
            }
            set
            {
                this.zadostField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(AnonymousType = true, Namespace = "urn:cz:isvs:iszr:schemas:IszrRppVypisSluzbu:v1")]
    public partial class RppVypisSluzbuTypeZadost
    {

        private RppVypisSluzbuDataType rppVypisSluzbuDataField;

        public RppVypisSluzbuDataType RppVypisSluzbuData
        {
            get
            {
                return this.rppVypisSluzbuDataField;
            }
            set
            {
                this.rppVypisSluzbuDataField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:rpp:schemas:RppDotazyData:v1")]
    public partial class RppVypisSluzbuDataType
    {

        private string kodSluzbyField;

        private string verzeSluzbyField;

        [System.Xml.Serialization.XmlElementAttribute(DataType = "NMTOKEN")]
        public string KodSluzby
        {
            get
            {
                return this.kodSluzbyField;
            }
            set
            {
                this.kodSluzbyField = value;
            }
        }

        public string VerzeSluzby
        {
            get
            {
                return this.verzeSluzbyField;
            }
            set
            {
                this.verzeSluzbyField = value;
            }
        }
    }

    [System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.9037.0")]
    [System.SerializableAttribute()]
    [System.Diagnostics.DebuggerStepThroughAttribute()]
    [System.ComponentModel.DesignerCategoryAttribute("code")]
    [System.Xml.Serialization.XmlTypeAttribute(Namespace = "urn:cz:isvs:rpp:schemas:RppDotazyTypy:v1")]
    public partial class Opravneni6Type
    {

        private string kodOpravneniField;

        private string kodAgendyPoskytujiciField;

        private string kodPrurezOpravneniField;

        private string typOpravneniField;

        private string textZduvodneniField;

        private OpravneniUdajType[] seznamPristupovanychUdajuField;

        private RoleSubjektuType[] seznamRoliKatOvmField;

        private RoleSubjektuType[] seznamRoliKatSpuuField;

        private RoleSubjektuType[] seznamRoliSpuuField;

        private RoleSubjektuType[] seznamRoliOvmField;

        private OvmCinnostType[] seznamStatutuRoleField;

        private string[] seznamPravnichPredpisuField;

        private StavRppType stavField;

        private bool stavFieldSpecified;

        public string KodOpravneni
        {
            get
            {
                return this.kodOpravneniField;
            }
            set
            {
                this.kodOpravneniField = value;
            }
        }

        [System.Xml.Serialization.XmlElementAttribute(DataType = "NMTOKEN")]
        public string KodAgendyPoskytujici
        {
            get
            {
                return this.kodAgendyPoskytujiciField;
            }
            set
            {
                this.kodAgendyPoskytujiciField = value;
            }
        }

        public string KodPrurezOpravneni
        {
            get
            {
                return this.kodPrurezOpravneniField;
            }
            set
            {
                this.kodPrurezOpravneniField = value;
            }
        }

        public string TypOpravneni
        {
            get
            {
                return this.typOpravneniField;
            }
            set
            {
                this.typOpravneniField = value;
            }
        }

        public string TextZduvodneni
        {
            get
            {
                return this.textZduvodneniField;
            }
            set
            {
                this.textZduvodneniField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("PristupovanyUdaj", Namespace = "urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1", IsNullable = false)]
        public OpravneniUdajType[] SeznamPristupovanychUdaju
        {
            get
            {
                return this.seznamPristupovanychUdajuField;
            }
            set
            {
                this.seznamPristupovanychUdajuField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("RoleKatOvm", IsNullable = false)]
        public RoleSubjektuType[] SeznamRoliKatOvm
        {
            get
            {
                return this.seznamRoliKatOvmField;
            }
            set
            {
                this.seznamRoliKatOvmField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("RoleKatSpuu", IsNullable = false)]
        public RoleSubjektuType[] SeznamRoliKatSpuu
        {
            get
            {
                return this.seznamRoliKatSpuuField;
            }
            set
            {
                this.seznamRoliKatSpuuField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("RoleSpuu", IsNullable = false)]
        public RoleSubjektuType[] SeznamRoliSpuu
        {
            get
            {
                return this.seznamRoliSpuuField;
            }
            set
            {
                this.seznamRoliSpuuField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("RoleOvm", IsNullable = false)]
        public RoleSubjektuType[] SeznamRoliOvm
        {
            get
            {
                return this.seznamRoliOvmField;
            }
            set
            {
                this.seznamRoliOvmField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("StatutRole", IsNullable = false)]
        public OvmCinnostType[] SeznamStatutuRole
        {
            get
            {
                return this.seznamStatutuRoleField;
            }
            set
            {
                this.seznamStatutuRoleField = value;
            }
        }

        [System.Xml.Serialization.XmlArrayItemAttribute("PravniPredpis", Namespace = "urn:cz:isvs:rpp:schemas:RppEditaceTypy:v1", IsNullable = false)]
        public string[] SeznamPravnichPredpisu
        {
            get
            {
                return this.seznamPravnichPredpisuField;
            }
            set
            {
                this.seznamPravnichPredpisuField = value;
            }
        }

        [System.Xml.Serialization.XmlAttributeAttribute()]
        public StavRppType stav
        {
            get
            {
                return this.stavField;
            }
            set
            {
                this.stavField = value;
            }
        }

        [System.Xml.Serialization.XmlIgnoreAttribute()]
        public bool stavSpecified
        {
            get
            {
                return this.stavFieldSpecified;
            }
            set
            {
                this.stavFieldSpecified = value;
            }
        }
    }
}

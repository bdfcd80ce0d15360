using System;
using System.ComponentModel;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

namespace Syvafen.IDM.ConfigEditorUtil.WebSluzbaRor
{
    /// <summary>
    /// SOAP client of the ROR configuration web service (organisations of the budget viewer, their addresses,
    /// logos and graph tabs). Every call sends one request element and gets one response element
    /// (document/literal), each with the service's user name and password.
    /// </summary>
    [WebServiceBinding(Name = "RORSoap", Namespace = Ns)]
    [DesignerCategory("code")]
    public class ROR : SoapHttpClientProtocol
    {
        public const string Ns = "http://tempuri.org/ror/";

        [SoapDocumentMethod(Ns + "TestConnection", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("TestConnectionResponse", Namespace = Ns)]
        public TestConnectionResponse TestConnection([XmlElement(Namespace = Ns)] TestConnection TestConnection)
        {
            return (TestConnectionResponse)Invoke("TestConnection", new object[] { TestConnection })[0];
        }

        [SoapDocumentMethod(Ns + "GetOrganizations", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("GetOrganizationsResponse", Namespace = Ns)]
        public GetOrganizationsResponse GetOrganizations([XmlElement(Namespace = Ns)] GetOrganizations GetOrganizations)
        {
            return (GetOrganizationsResponse)Invoke("GetOrganizations", new object[] { GetOrganizations })[0];
        }

        [SoapDocumentMethod(Ns + "AddOrganization", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("AddOrganizationResponse", Namespace = Ns)]
        public AddOrganizationResponse AddOrganization([XmlElement(Namespace = Ns)] AddOrganization AddOrganization)
        {
            return (AddOrganizationResponse)Invoke("AddOrganization", new object[] { AddOrganization })[0];
        }

        [SoapDocumentMethod(Ns + "SetOrganization", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("SetOrganizationResponse", Namespace = Ns)]
        public SetOrganizationResponse SetOrganization([XmlElement(Namespace = Ns)] SetOrganization SetOrganization)
        {
            return (SetOrganizationResponse)Invoke("SetOrganization", new object[] { SetOrganization })[0];
        }

        [SoapDocumentMethod(Ns + "DelOrganization", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("DelOrganizationResponse", Namespace = Ns)]
        public DelOrganizationResponse DelOrganization([XmlElement(Namespace = Ns)] DelOrganization DelOrganization)
        {
            return (DelOrganizationResponse)Invoke("DelOrganization", new object[] { DelOrganization })[0];
        }

        [SoapDocumentMethod(Ns + "GetLogo", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("GetLogoResponse", Namespace = Ns)]
        public GetLogoResponse GetLogo([XmlElement(Namespace = Ns)] GetLogo GetLogo)
        {
            return (GetLogoResponse)Invoke("GetLogo", new object[] { GetLogo })[0];
        }

        [SoapDocumentMethod(Ns + "SetLogo", Use = System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle = SoapParameterStyle.Bare)]
        [return: XmlElement("SetLogoResponse", Namespace = Ns)]
        public SetLogoResponse SetLogo([XmlElement(Namespace = Ns)] SetLogo SetLogo)
        {
            return (SetLogoResponse)Invoke("SetLogo", new object[] { SetLogo })[0];
        }
    }

    /// <summary>Sign-in data every request carries.</summary>
    public abstract class RorRequest
    {
        public string USER_NAME { get; set; }
        public string USER_PWD { get; set; }
    }

    /// <summary>Outcome of an operation: code "0" is success.</summary>
    public class Result
    {
        public string ERROR_CODE { get; set; }
        public string ERROR_MSG { get; set; }
    }

    public class TestConnection : RorRequest { }
    public class TestConnectionResponse { public Result Result { get; set; } }

    public class GetOrganizations : RorRequest
    {
        [XmlArrayItem("Id")]
        public string[] IdsArr { get; set; }
    }

    public class GetOrganizationsResponse
    {
        public Result Result { get; set; }
        [XmlArrayItem("Organization")]
        public GetOrganizationsResponseOrganization[] OrganizationsArr { get; set; }
    }

    public class GetOrganizationsResponseOrganization
    {
        public string Id { get; set; }
        public string Ic { get; set; }
        public string Name { get; set; }
        public string IdOrganization { get; set; }
        public string MainTitle { get; set; }
        public string MainTitleStyle { get; set; }
        public string PublishFlg { get; set; }
        public string CreateDate { get; set; }
        public string EndDate { get; set; }
        public string Logo { get; set; }
        [XmlElement("Address")]
        public GetOrganizationsResponseOrganizationAddress[] Address { get; set; }
        [XmlElement("CFG")]
        public GetOrganizationsResponseOrganizationCFG[] CFG { get; set; }
    }

    public class GetOrganizationsResponseOrganizationAddress
    {
        public string Ulice { get; set; }
        public string CisloPopisne { get; set; }
        public string CisloEvidencni { get; set; }
        public string CisloOrientacni { get; set; }
        public string CastObce { get; set; }
        public string MestskaCast { get; set; }
        public string Obec { get; set; }
        public string Okres { get; set; }
        public string PSC { get; set; }
        public string POBox { get; set; }
        public string DodaciPosta { get; set; }
        public string Zeme { get; set; }
    }

    public class GetOrganizationsResponseOrganizationCFG
    {
        public string ZalozkaName { get; set; }
        [XmlElement("Color")]
        public string[] Color { get; set; }
        public string GraphId { get; set; }
        public string GraphName { get; set; }
        public string Speed { get; set; }
        public string FakturyFlg { get; set; }
    }

    public class AddOrganization : RorRequest { public AddOrganizationOrganization Organization { get; set; } }
    public class AddOrganizationResponse
    {
        public Result Result { get; set; }
        public string OrganizationId { get; set; }
    }

    public class AddOrganizationOrganization
    {
        public string Id { get; set; }
        public string Ic { get; set; }
        public string Name { get; set; }
        public string IdOrganization { get; set; }
        public string MainTitle { get; set; }
        public string MainTitleStyle { get; set; }
        public string PublishFlg { get; set; }
        public byte[] Logo { get; set; }
        [XmlElement("Address")]
        public GetOrganizationsResponseOrganizationAddress[] Address { get; set; }
        [XmlElement("CFG")]
        public GetOrganizationsResponseOrganizationCFG[] CFG { get; set; }
    }

    public class SetOrganization : RorRequest { public SetOrganizationOrganization Organization { get; set; } }
    public class SetOrganizationResponse { public Result Result { get; set; } }

    public class SetOrganizationOrganization
    {
        public string Id { get; set; }
        public string Ic { get; set; }
        public string Name { get; set; }
        public string IdOrganization { get; set; }
        public string MainTitle { get; set; }
        public string MainTitleStyle { get; set; }
        public string PublishFlg { get; set; }
        public string CreateDate { get; set; }
        public string EndDate { get; set; }
        public string Logo { get; set; }
        [XmlElement("Address")]
        public GetOrganizationsResponseOrganizationAddress[] Address { get; set; }
        [XmlElement("CFG")]
        public GetOrganizationsResponseOrganizationCFG[] CFG { get; set; }
    }

    public class DelOrganization : RorRequest { public string Id { get; set; } }
    public class DelOrganizationResponse { public Result Result { get; set; } }

    public class GetLogo : RorRequest { public string Id { get; set; } }
    public class GetLogoResponse
    {
        public Result Result { get; set; }
        public byte[] LogoImg { get; set; }
    }

    public class SetLogo : RorRequest
    {
        public string Id { get; set; }
        public byte[] LogoImg { get; set; }
    }
    public class SetLogoResponse { public Result Result { get; set; } }
}

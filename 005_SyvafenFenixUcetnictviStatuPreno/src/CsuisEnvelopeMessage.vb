' The CSUIS message services (Messaging v1) that WsConnector and OdesilacVykazu call, besides
' SI_ENCRYPTED_MESSAGEService in Inbox/Csuis.vb: ENVELOPE_MESSAGE for senders that sign in with a
' client certificate (Nastaveni.Globalni.UrlCsuisCert), taking the whole envelope that TvurceXML
' builds and Obalka stores, and the generated types that Inbox/Csuis.vb names.
Imports System.Xml
Imports System.Xml.Serialization

Namespace Global.Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2

    <System.Web.Services.WebServiceBindingAttribute(Name:="ENVELOPE_MESSAGEBinding", [Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1"),
     System.ComponentModel.DesignerCategoryAttribute("code")>
    Public Class ENVELOPE_MESSAGEService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare, [OneWay]:=True)>
        Public Sub ENVELOPE_MESSAGE(<XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByVal Envelope As EnvelopeType)
            Me.Invoke("ENVELOPE_MESSAGE", New Object() {Envelope})
        End Sub
    End Class

    ''' <summary>The Messaging envelope (EnvelopeHeader, EnvelopeBody, EnvelopeFooter) as stored XML parts.</summary>
    <XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Public Class EnvelopeType

        <XmlAnyElement()>
        Public Property Items As XmlElement()

        <XmlAnyAttribute()>
        Public Property AnyAttr As XmlAttribute()
    End Class
End Namespace

Namespace Global.Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis

    ''' <summary>Handler of SI_ENCRYPTED_MESSAGEService.ENCRYPTED_MESSAGECompleted.</summary>
    Public Delegate Sub ENCRYPTED_MESSAGECompletedEventHandler(ByVal sender As Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs)

    ' The binary-data kinds that BinarniDataType names with XmlInclude (CoreComponentTypes).
    <XmlType([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>
    Public Class VideoType
        Inherits BinarniDataType
    End Class

    <XmlType([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>
    Public Class GrafikaType
        Inherits BinarniDataType
    End Class

    <XmlType([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>
    Public Class ObrazType
        Inherits BinarniDataType
    End Class

    <XmlType([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>
    Public Class ZvukType
        Inherits BinarniDataType
    End Class
End Namespace

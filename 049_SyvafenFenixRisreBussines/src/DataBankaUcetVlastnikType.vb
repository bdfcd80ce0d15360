Imports System.Xml.Serialization

''' <summary>
''' Document of the RISRE portal application with a batch of bank accounts and their owners
''' (DBUV) for one financial place, as RisreBanUcetList builds it.
''' </summary>
<XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1"),
 XmlRoot("DataBankaUcetVlastnik", [Namespace]:="urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1", IsNullable:=False)>
Public Class DataBankaUcetVlastnikType

    Public Property Davka As DavkaBankaUcetVlastnikType1

    <XmlAttribute(DataType:="ID")>
    Public Property DavkaID As String
End Class

''' <summary>The batch: the financial place and one item per account.</summary>
<XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1")>
Public Class DavkaBankaUcetVlastnikType1

    <XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Public Property MistoFinancni As WsRisre028.MistoFinancniType

    <XmlElement("Polozka")>
    Public Property Polozka As WsRisre028.DavkaSeznamPolozkaBankaUcetVlastnikType()
End Class

' Schema types of the RISRE messages that the generated classes of this namespace name and that
' stand in no file: simple content (a Value), as their callers read and set them.
Imports System.Xml.Serialization

Namespace WsRisre

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class AplikaceHlavickaCisloType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class AplikaceHlavickaRokType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class CisloJednaciType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class DavkaZpracovaniStatusType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class DokladDatumType
        <XmlText(DataType:="date")>
        Public Property Value As Date
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class DokladDruhType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class DokladIdType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class DokladOpravnyCisloType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class DokladPuvodniCislo1Type
        Inherits TextType
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class DokladStatusType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class DokladTextType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class EdsSmvsAkce1Type
        <XmlText()>
        Public Property Value As String
    End Class

    ' A language code, written as an XML attribute (jazykKod), so an enumeration.
    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Public Enum EjazykType
        cs
    End Enum

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class EmailType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class FaxTelefonCisloType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class JednotkaUzemni1Type
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class JednotkaZaznamova1Type
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class KapitolaType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class MessageIdType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class MistoFinancniType
        Inherits TextType
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class ModuleType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class NarokDruhType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class OperaceTypType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class OrganizaceInkasujiciUcetBankaKodType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class OrganizaceInkasujiciUcetBankovniCisloType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class ParagrafType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class PersonIdType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class PolozkaRozpoctovaType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class Popis1Type
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class Poznamka1Type
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class PracovnikKapitolaType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class PracovnikOrganizacniSlozkaStatuType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class PreuctovaniSkutecnostiDokladCisloType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class PreuctovaniSkutecnostiDruhType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class PreuctovaniSkutecnostiIdentifikatorExterniType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class PreuctovaniSkutecnostiPolozkaCisloType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class PreuctovaniSkutecnostiPolozkaTextType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class PriznakType
        <XmlText()>
        Public Property Value As Boolean
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class RezervaceCislo1Type
        Inherits TextType
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class RezervaceDruhType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class RezervacePolozkaCisloType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class RezervacePolozkaText1Type
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class RezervaceTypType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class RozpocetAktualizaceDatumType
        <XmlText(DataType:="date")>
        Public Property Value As Date
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class RozpocetDruhType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class RozpocetStatusType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class RozpoctoveOpatreniCisloType
        Inherits TextType
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class RozpoctoveOpatreniPolozkaCisloType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class RozpoctoveOpatreniPolozkaTextType
        <XmlText()>
        Public Property Value As String
    End Class

    Public Delegate Sub SI_B11_INBOXRqst_OUTSyncCompletedEventHandler(ByVal sender As Object, ByVal e As SI_B11_INBOXRqst_OUTSyncCompletedEventArgs)

    Public Delegate Sub SI_B12_DSTAVRqst_OUTSyncCompletedEventHandler(ByVal sender As Object, ByVal e As SI_B12_DSTAVRqst_OUTSyncCompletedEventArgs)

    Public Delegate Sub SI_B14_ROPData_OUTSyncCompletedEventHandler(ByVal sender As Object, ByVal e As SI_B14_ROPData_OUTSyncCompletedEventArgs)

    Public Delegate Sub SI_B15_REZData_OUTSyncCompletedEventHandler(ByVal sender As Object, ByVal e As SI_B15_REZData_OUTSyncCompletedEventArgs)

    Public Delegate Sub SI_B16_STRORqst_OUTSyncCompletedEventHandler(ByVal sender As Object, ByVal e As SI_B16_STRORqst_OUTSyncCompletedEventArgs)

    Public Delegate Sub SI_B17_CERORqst_OUTSyncCompletedEventHandler(ByVal sender As Object, ByVal e As SI_B17_CERORqst_OUTSyncCompletedEventArgs)

    Public Delegate Sub SI_B21_REZData_OUTSyncCompletedEventHandler(ByVal sender As Object, ByVal e As SI_B21_REZData_OUTSyncCompletedEventArgs)

    Public Delegate Sub SI_B23_ROPData_OUTSyncCompletedEventHandler(ByVal sender As Object, ByVal e As SI_B23_ROPData_OUTSyncCompletedEventArgs)

    Public Delegate Sub SI_B24_REZAKTData_OUTSyncCompletedEventHandler(ByVal sender As Object, ByVal e As SI_B24_REZAKTData_OUTSyncCompletedEventArgs)

    Public Delegate Sub SI_B25_PSKData_OUTSyncCompletedEventHandler(ByVal sender As Object, ByVal e As SI_B25_PSKData_OUTSyncCompletedEventArgs)

    Public Delegate Sub SI_B26_DPSKData_OUTSyncCompletedEventHandler(ByVal sender As Object, ByVal e As SI_B26_DPSKData_OUTSyncCompletedEventArgs)

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class SplatnostDatumType
        <XmlText(DataType:="date")>
        Public Property Value As Date
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class StrukturaPrijmovaVydajovaType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class SubjectIdType
        Inherits IdentifikatorType
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class SubjectUnitIdType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class SubjektICOType
        Inherits IdentifikatorType
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class SymbolSpecificky1Type
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class SymbolVariabilni1Type
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class TextDoprovodnyType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class TypDatoveZpravyType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class Ucel1Type
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class UcetBankovniInkasovanyCisloType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class UserNameType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class ZakazkaVerejnaCisloEvidencni1Type
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class ZdrojType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class ZnakUcelovy1Type
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class ZobrazitHromadneZpravyType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class ZpracovaniStavType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class ZpracovaniVysledekIDType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class ZpracovaniVysledekTextType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class ZpracovaniVysledekTypType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class ZpravaNazevType
        <XmlText()>
        Public Property Value As String
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1")>
    Partial Public Class ZpravaStatusType
        <XmlText()>
        Public Property Value As String
    End Class
    ''' <summary>Batch that founds reservations (DataRezervaceZalozeni.Davka): one Polozka per reservation.</summary>
    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1")>
    Public Class DavkaRezervaceZalozeniType
        <XmlElement("Polozka", Order:=0)>
        Public Property Polozka As New List(Of DavkaPolozkaRezervaceZalozeniType)
    End Class

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1")>
    Public Class DavkaPolozkaRezervaceZalozeniType
        <XmlElement([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1", Order:=0)>
        Public Property Rezervace As RezervaceType

        <XmlAttribute(DataType:="positiveInteger")>
        Public Property Cislo As String
    End Class
    <Serializable(), XmlType([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>
    Public Class SignatureType
        Public Property SignedInfo As New SignedInfoType
        Public Property SignatureValue As New SignatureValueType
        Public Property KeyInfo As KeyInfoType
        <XmlElement("Object")>
        Public Property [Object] As ObjectType()
        <XmlAttribute(DataType:="ID")>
        Public Property Id As String
    End Class

    <Serializable(), XmlType([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>
    Public Class SignedInfoType
        Public Property CanonicalizationMethod As New CanonicalizationMethodType
        Public Property SignatureMethod As New SignatureMethodType
        <XmlElement("Reference")>
        Public Property Reference As ReferenceType()
        <XmlAttribute(DataType:="ID")>
        Public Property Id As String
    End Class

    <Serializable(), XmlType([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>
    Public Class CanonicalizationMethodType
        <XmlText(), XmlAnyElement()>
        Public Property Any As System.Xml.XmlNode()
        <XmlAttribute(DataType:="anyURI")>
        Public Property Algorithm As String
    End Class

    <Serializable(), XmlType([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>
    Public Class SignatureMethodType
        <XmlAnyElement()>
        Public Property Any As System.Xml.XmlNode()
        <XmlAttribute(DataType:="anyURI")>
        Public Property Algorithm As String
    End Class

    <Serializable(), XmlType([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>
    Public Class DigestMethodType
        <XmlAnyElement()>
        Public Property Any As System.Xml.XmlNode()
        <XmlAttribute(DataType:="anyURI")>
        Public Property Algorithm As String
    End Class

    <Serializable(), XmlType([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>
    Public Class ReferenceType
        <XmlArrayItem("Transform", IsNullable:=False)>
        Public Property Transforms As TransformType()
        Public Property DigestMethod As New DigestMethodType
        <XmlElement(DataType:="base64Binary")>
        Public Property DigestValue As Byte()
        <XmlAttribute(DataType:="ID")>
        Public Property Id As String
        <XmlAttribute(DataType:="anyURI")>
        Public Property URI As String
        <XmlAttribute(DataType:="anyURI")>
        Public Property Type As String
    End Class

    <Serializable(), XmlType([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>
    Public Class TransformType
        <XmlElement("XPath", GetType(String)), XmlAnyElement()>
        Public Property Items As Object()
        <XmlAttribute(DataType:="anyURI")>
        Public Property Algorithm As String
    End Class

    <Serializable(), XmlType([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>
    Public Class SignatureValueType
        <XmlText(DataType:="base64Binary")>
        Public Property Value As Byte()
        <XmlAttribute(DataType:="ID")>
        Public Property Id As String
    End Class

    <Serializable(), XmlType([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>
    Public Class KeyInfoType
        <XmlAnyElement(), XmlElement("KeyName", GetType(String)), XmlElement("KeyValue", GetType(KeyValueType)), XmlElement("X509Data", GetType(X509DataType)), XmlChoiceIdentifier("ItemsElementName")>
        Public Property Items As Object()
        <XmlElement("ItemsElementName"), XmlIgnore()>
        Public Property ItemsElementName As ItemsChoiceType2()
        <XmlAttribute(DataType:="ID")>
        Public Property Id As String
    End Class

    <Serializable(), XmlType([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>
    Public Class KeyValueType
        <XmlAnyElement()>
        Public Property Item As System.Xml.XmlElement
    End Class

    <Serializable(), XmlType([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>
    Public Class X509DataType
        <XmlElement("X509Certificate", GetType(Byte()), DataType:="base64Binary"), XmlElement("X509SKI", GetType(Byte()), DataType:="base64Binary"), XmlElement("X509SubjectName", GetType(String)), XmlAnyElement(), XmlChoiceIdentifier("ItemsElementName")>
        Public Property Items As Object()
        <XmlElement("ItemsElementName"), XmlIgnore()>
        Public Property ItemsElementName As ItemsChoiceType()
    End Class

    <Serializable(), XmlType([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>
    Public Class ObjectType
        <XmlText(), XmlAnyElement()>
        Public Property Any As System.Xml.XmlNode()
        <XmlAttribute(DataType:="ID")>
        Public Property Id As String
    End Class

    <XmlType([Namespace]:="http://www.w3.org/2000/09/xmldsig#", IncludeInSchema:=False)>
    Public Enum ItemsChoiceType
        <XmlEnum("##any:")> Item
        X509Certificate
        X509SKI
        X509SubjectName
    End Enum

    <XmlType([Namespace]:="http://www.w3.org/2000/09/xmldsig#", IncludeInSchema:=False)>
    Public Enum ItemsChoiceType2
        <XmlEnum("##any:")> Item
        KeyName
        KeyValue
        X509Data
    End Enum

    <Serializable(), XmlType([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>
    Public Class EnvelopeFooterType
        Public Property Processing As Object
        <XmlElement([Namespace]:="http://www.w3.org/2000/09/xmldsig#")>
        Public Property Signature As SignatureType
    End Class

End Namespace

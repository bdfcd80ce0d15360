' Declares the classes that XmlSerializer maps licence XML onto. The root HeliosFenixLicenceRecord
' has a guid, a CustomerId, a version attribute and repeated LicenceClient elements. Each client
' holds Ic, MunicipalCode, a Primary attribute, and Feature and SubFeature lists of FeatureItem.
' The classes only carry data; LicenceXmlFactory reads them and builds the licensing objects.
Imports System.Xml.Serialization

Namespace LicenceXmlArea

    ''' <summary>
    ''' Hlavni trida pro vytvoreni xml pro serializaci licencovaciho zaznamu z XML do objektu
    ''' </summary>
    <Serializable(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
    System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
    Public Class HeliosFenixLicenceRecord

        Private guidField As String

        Private customerIdField As String

        Private licenceClientField() As LicenceClient

        Private versionField As String

        ''' <summary>
        ''' Unqualified form means the guid element is matched without a namespace prefix.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property guid() As String
            Get
                Return Me.guidField
            End Get
            Set(ByVal value As String)
                Me.guidField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Unqualified)> _
        Public Property CustomerId() As String
            Get
                Return Me.customerIdField
            End Get
            Set(ByVal value As String)
                Me.customerIdField = value
            End Set
        End Property

        ''' <summary>
        ''' The element attribute on an array makes each LicenceClient appear as its own sibling
        ''' element directly under the root, one array entry per element, with no wrapping
        ''' container.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("LicenceClient")> _
        Public Property LicenceClient() As LicenceClient()
            Get
                Return Me.licenceClientField
            End Get
            Set(ByVal value() As LicenceClient)
                Me.licenceClientField = value
            End Set
        End Property

        ''' <summary>
        ''' Read from an attribute on the root element, not from a child element.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property version() As String
            Get
                Return Me.versionField
            End Get
            Set(ByVal value As String)
                Me.versionField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' This class is also marked as a possible root, so a single client could be deserialized on
    ''' its own. Ic and MunicipalCode carry no XML attributes, so they map to child elements named
    ''' like the properties.
    ''' </summary>
    <Serializable(), _
    System.CodeDom.Compiler.GeneratedCodeAttribute("xsd", "4.0.30319.33440"), _
    System.Diagnostics.DebuggerStepThroughAttribute(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
    System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
    Public Class LicenceClient

        Private icField As String

        Private municipalCodeField As String

        Private featureField() As FeatureItem

        Private subFeatureField() As FeatureItem

        ''' <summary>
        ''' Meaningful only when primaryFieldSpecified is True; a missing attribute leaves it False.
        ''' </summary>
        Private primaryField As Boolean

        Private primaryFieldSpecified As Boolean

        Public Property Ic() As String
            Get
                Return Me.icField
            End Get
            Set(ByVal value As String)
                Me.icField = value
            End Set
        End Property

        Public Property MunicipalCode() As String
            Get
                Return Me.municipalCodeField
            End Get
            Set(ByVal value As String)
                Me.municipalCodeField = value
            End Set
        End Property

        ''' <summary>
        ''' Feature is a wrapper element whose children are FeatureItem elements; because IsNullable
        ''' is False, Nothing entries are left out when writing rather than written as nil elements.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("FeatureItem", IsNullable:=False)> _
        Public Property Feature() As FeatureItem()
            Get
                Return Me.featureField
            End Get
            Set(ByVal value() As FeatureItem)
                Me.featureField = value
            End Set
        End Property

        ''' <summary>
        ''' SubFeature uses the same wrapper layout as Feature, under its own element name.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("FeatureItem", IsNullable:=False)> _
        Public Property SubFeature() As FeatureItem()
            Get
                Return Me.subFeatureField
            End Get
            Set(ByVal value() As FeatureItem)
                Me.subFeatureField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlAttributeAttribute()> _
        Public Property Primary() As Boolean
            Get
                Return Me.primaryField
            End Get
            Set(ByVal value As Boolean)
                Me.primaryField = value
            End Set
        End Property

        ''' <summary>
        ''' Follows the XmlSerializer convention for a property named with the Specified suffix. It
        ''' is set True when the Primary attribute is present while reading, and when it is False
        ''' the attribute is left out on writing. XmlIgnore keeps the property itself out of the
        ''' XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property PrimarySpecified() As Boolean
            Get
                Return Me.primaryFieldSpecified
            End Get
            Set(ByVal value As Boolean)
                Me.primaryFieldSpecified = value
            End Set
        End Property
    End Class

End Namespace

' Models an integer count: the element text is an xs:integer held as a String, with optional
' jednotkaKod, jednotkaCiselnikID and objektID token attributes plus any extra attributes in
' AnyAttr. KapitolaType1 and RokType1 inherit everything from it and add nothing. The XmlInclude
' list tells the serializer which other types may appear where PocetType is declared, and those
' are marked with xsi:type.
Namespace Inbox
    
    <System.SerializableAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CisloKladneType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(KapitolaType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(FinancniCastkaRadType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(KalendarniTydenType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RozpoctoveOpatreniPolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RokType1)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(AplikaceHlavickaRokType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RokFiskalniType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(RezervacePolozkaCisloType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjektZamestnanciEvidencniPocetType)),  _
     System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>  _
    Public Class PocetType
        
        Private jednotkaKodField As String
        
        Private jednotkaCiselnikIDField As String
        
        Private objektIDField As String
        
        Private anyAttrField() As System.Xml.XmlAttribute
        
        Private valueField As String
        
        ''' <summary>
        ''' Each String attribute left as Nothing is omitted from the output rather than written
        ''' empty.
        ''' </summary>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property jednotkaKod() As String
            Get
                Return Me.jednotkaKodField
            End Get
            Set
                Me.jednotkaKodField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property jednotkaCiselnikID() As String
            Get
                Return Me.jednotkaCiselnikIDField
            End Get
            Set
                Me.jednotkaCiselnikIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
        
        <System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
        Public Property AnyAttr() As System.Xml.XmlAttribute()
            Get
                Return Me.anyAttrField
            End Get
            Set
                Me.anyAttrField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Kept as a String, so no numeric conversion happens here and xs:integer's unbounded range
        ''' is not cut down. Callers parse it themselves, so text such as 42 must be converted
        ''' before any arithmetic.
        ''' </summary>
        <System.Xml.Serialization.XmlTextAttribute(DataType:="integer")>  _
        Public Property Value() As String
            Get
                Return Me.valueField
            End Get
            Set
                Me.valueField = value
            End Set
        End Property
        
        Public Sub New()
            ' Gives each new instance a zero-length array, because in VB the upper bound -1 means
            ' no elements. AnyAttr.Length is therefore 0 rather than a null reference until
            ' something assigns the property.
            Me.anyAttrField = New System.Xml.XmlAttribute(-1) {}
        End Sub
    End Class
    
End Namespace

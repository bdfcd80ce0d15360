Namespace LicenceXmlArea
    ''' <summary>
    ''' One FeatureItem element of a licence record: a sequence of Code, FromDate and ToDate
    ''' children. Items holds the values in document order, ItemsElementName tells which child each is.
    ''' </summary>
    <Serializable(), _
    System.ComponentModel.DesignerCategoryAttribute("code"), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True)> _
    Public Class FeatureItem

        Private itemsField() As Object

        Private itemsElementNameField() As ItemsChoiceType

        <System.Xml.Serialization.XmlElementAttribute("Code", GetType(String)), _
         System.Xml.Serialization.XmlElementAttribute("FromDate", GetType(Date), DataType:="date"), _
         System.Xml.Serialization.XmlElementAttribute("ToDate", GetType(Date), DataType:="date"), _
         System.Xml.Serialization.XmlChoiceIdentifierAttribute("ItemsElementName")> _
        Public Property Items() As Object()
            Get
                Return Me.itemsField
            End Get
            Set(ByVal value() As Object)
                Me.itemsField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("ItemsElementName"), _
         System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public Property ItemsElementName() As ItemsChoiceType()
            Get
                Return Me.itemsElementNameField
            End Get
            Set(ByVal value() As ItemsChoiceType)
                Me.itemsElementNameField = value
            End Set
        End Property
    End Class
End Namespace

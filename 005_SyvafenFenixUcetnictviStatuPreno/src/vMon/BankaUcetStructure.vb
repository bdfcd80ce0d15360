' Holds one bank account for XML serialization: Item carries the account, either a domestic number
' or an IBAN, and Item1 carries the bank, either a bank code or a SWIFT code. The serializer picks
' each element name from the runtime type of the stored value. Rozsireni carries optional
' extension content, and objektID is written as an attribute. Elements are written in the order
' the properties are declared.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CommonTypes:v1")>  _
    Partial Public Class BankaUcetStructure
        
        ''' <summary>
        ''' Only UcetCisloType or UcetIBANcisloType values map to an element here, so any other
        ''' IdentifikatorType instance makes the serializer reject the object.
        ''' </summary>
        Private itemField As IdentifikatorType
        
        ''' <summary>
        ''' Typed Object so either BankaKodType or BankaSWIFTkodType fits. With Option Strict Off
        ''' the setter accepts any value, but only those two serialize.
        ''' </summary>
        Private item1Field As Object
        
        Private rozsireniField As RozsireniStructure
        
        Private objektIDField As String
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("UcetCislo", GetType(UcetCisloType)),  _
         System.Xml.Serialization.XmlElementAttribute("UcetIBANcislo", GetType(UcetIBANcisloType))>  _
        Public Property Item() As IdentifikatorType
            Get
                ' On reading, an UcetCislo element yields an UcetCisloType here and an
                ' UcetIBANcislo element yields an UcetIBANcisloType. Nothing omits the element on
                ' output.
                Return Me.itemField
            End Get
            Set
                Me.itemField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute("BankaKod", GetType(BankaKodType)),  _
         System.Xml.Serialization.XmlElementAttribute("BankaSWIFTkod", GetType(BankaSWIFTkodType))>  _
        Public Property Item1() As Object
            Get
                Return Me.item1Field
            End Get
            Set
                Me.item1Field = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property Rozsireni() As RozsireniStructure
            Get
                Return Me.rozsireniField
            End Get
            Set
                Me.rozsireniField = value
            End Set
        End Property
        
        '''<remarks/>
        <System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
        Public Property objektID() As String
            Get
                ' Nothing leaves the objektID attribute out of the written element.
                Return Me.objektIDField
            End Get
            Set
                Me.objektIDField = value
            End Set
        End Property
    End Class
End Namespace

' Maps the Cast15 detail statement to XML. VykazPAPDetailP15 carries a header and two row lists,
' Sloupec01 and Sloupec04, and both lists use the same Cast15RadekPlnyTypeRadek row type, which
' pairs a PolozkaCislo with a Castka. Each list is written as its own wrapper element holding
' Radek children, so the same row type appears under two parents and a reader tells the rows apart
' only by their wrapper.
Imports System.Xml.Serialization

Namespace vMon

#Region " XML Serialization Classes"

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast15:v1")>  _
Partial Public Class VykazPAPDetailP15
    
    Private vykazHlavickaField As VykazHlavickaType
    
    ''' <summary>
    ''' Sloupec01 and Sloupec04 keep separate arrays. If one row object is placed in both, it is
    ''' written twice.
    ''' </summary>
    Private sloupec01Field() As Cast15RadekPlnyTypeRadek
    
    Private sloupec04Field() As Cast15RadekPlnyTypeRadek
    
    Public Property VykazHlavicka() As VykazHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' XmlArrayItem makes Sloupec01 a wrapper element whose children are named Radek. Because
    ''' IsNullable is false, Nothing entries in the array are skipped instead of being written as
    ''' nil elements.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec01() As Cast15RadekPlnyTypeRadek()
        Get
            Return Me.sloupec01Field
        End Get
        Set
            Me.sloupec01Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' This property uses the same mapping as Sloupec01 under a Sloupec04 wrapper, written after it
    ''' because it is declared later.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec04() As Cast15RadekPlnyTypeRadek()
        Get
            Return Me.sloupec04Field
        End Get
        Set
            Me.sloupec04Field = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast15:v1")>  _
Partial Public Class Cast15RadekPlnyTypeRadek
    
    ''' <summary>
    ''' A row holds only an item number and an amount, and nothing checks that an item number
    ''' appears only once per column.
    ''' </summary>
    Private polozkaCisloField As Cast15PolozkaCisloPlnaType
    
    Private castkaField As FinancniCastkaType
    
    Public Property PolozkaCislo() As Cast15PolozkaCisloPlnaType
        Get
            Return Me.polozkaCisloField
        End Get
        Set
            Me.polozkaCisloField = value
        End Set
    End Property
    
    Public Property Castka() As FinancniCastkaType
        Get
            Return Me.castkaField
        End Get
        Set
            Me.castkaField = value
        End Set
    End Property
End Class

#End Region

End Namespace

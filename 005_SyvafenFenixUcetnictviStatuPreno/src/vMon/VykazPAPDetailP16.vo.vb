' Maps the Cast16 detail statement to XML in the same shape as Cast15: a header plus Sloupec01 and
' Sloupec04 lists of Radek items. Its row type, Cast16RadekPlnyTypeRadek, adds a
' PartnerUcetPodrozvahovy element between the item number and the amount. Data flows from the
' report to each column wrapper and then to each Radek, and every row writes its three properties
' in declaration order.
Imports System.Xml.Serialization

Namespace vMon

#Region " XML Serialization Classes"

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast16:v1")>  _
Partial Public Class VykazPAPDetailP16
    
    ''' <summary>
    ''' The header is emitted first, ahead of both column wrappers.
    ''' </summary>
    Private vykazHlavickaField As VykazHlavickaType
    
    Private sloupec01Field() As Cast16RadekPlnyTypeRadek
    
    Private sloupec04Field() As Cast16RadekPlnyTypeRadek
    
    Public Property VykazHlavicka() As VykazHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' This is a Sloupec01 wrapper holding Radek items. If the array is Nothing, the wrapper is
    ''' left out; if the array is empty, the wrapper is written with no children.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec01() As Cast16RadekPlnyTypeRadek()
        Get
            Return Me.sloupec01Field
        End Get
        Set
            Me.sloupec01Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Both columns use Cast16RadekPlnyTypeRadek, so changing that type changes the shape of rows
    ''' in Sloupec01 and in Sloupec04.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec04() As Cast16RadekPlnyTypeRadek()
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
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast16:v1")>  _
Partial Public Class Cast16RadekPlnyTypeRadek
    
    Private polozkaCisloField As Cast16PolozkaCisloPlnaType
    
    ''' <summary>
    ''' This field is declared between polozkaCisloField and castkaField, so its element sits
    ''' between theirs in each Radek; moving the field moves the element.
    ''' </summary>
    Private partnerUcetPodrozvahovyField As PAPDetailPartnerType5
    
    Private castkaField As FinancniCastkaType
    
    Public Property PolozkaCislo() As Cast16PolozkaCisloPlnaType
        Get
            Return Me.polozkaCisloField
        End Get
        Set
            Me.polozkaCisloField = value
        End Set
    End Property
    
    Public Property PartnerUcetPodrozvahovy() As PAPDetailPartnerType5
        Get
            Return Me.partnerUcetPodrozvahovyField
        End Get
        Set
            Me.partnerUcetPodrozvahovyField = value
        End Set
    End Property
    
    Public Property Castka() As FinancniCastkaType
        Get
            Return Me.castkaField
        End Get
        Set
            ' The amount is stored without any check against the item number or partner of the
            ' same row.
            Me.castkaField = value
        End Set
    End Property
End Class

#End Region

End Namespace

' Maps the Cast17 detail statement to XML through XmlSerializer. VykazPAPDetailP17 holds one
' header and a repeated list of VykazPAPDetailP17Radek rows. Each row carries five values in the
' order PolozkaCislo, OrganizaceNazev, Partner, CastkaVysvetlovana, Vysvetleni. Unlike Cast15 and
' Cast16, the rows are not grouped under column wrappers but sit directly under the report
' element. All accessors only read and write their backing fields.
Imports System.Xml.Serialization

Namespace vMon

#Region " XML Serialization Classes"

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast17:v1")>  _
Partial Public Class VykazPAPDetailP17
    
    Private vykazHlavickaField As VykazHlavickaType
    
    ''' <summary>
    ''' Rows keep the order they have in the array; the class does not reorder them or match them by
    ''' PolozkaCislo.
    ''' </summary>
    Private radekField() As VykazPAPDetailP17Radek
    
    Public Property VykazHlavicka() As VykazHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = value
        End Set
    End Property
    
    ''' <summary>
    ''' Radek elements are repeated directly under the report element with no wrapper. An empty
    ''' array and a Nothing array therefore both write no Radek element and look the same in the
    ''' output.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Radek")>  _
    Public Property Radek() As VykazPAPDetailP17Radek()
        Get
            Return Me.radekField
        End Get
        Set
            Me.radekField = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Cast17:v1")>  _
Partial Public Class VykazPAPDetailP17Radek
    
    ''' <summary>
    ''' The row number uses IdentifikatorType rather than a Cast-specific item-number type like the
    ''' ones in the other statements.
    ''' </summary>
    Private polozkaCisloField As IdentifikatorType
    
    Private organizaceNazevField As OrganizaceNazevType
    
    Private partnerField As PAPDetailPartnerType6
    
    ''' <summary>
    ''' The amount and the text in vysvetleniField are separate fields, and the class does not
    ''' require one when the other is set.
    ''' </summary>
    Private castkaVysvetlovanaField As FinancniCastkaType
    
    Private vysvetleniField As TextType
    
    Public Property PolozkaCislo() As IdentifikatorType
        Get
            Return Me.polozkaCisloField
        End Get
        Set
            Me.polozkaCisloField = value
        End Set
    End Property
    
    Public Property OrganizaceNazev() As OrganizaceNazevType
        Get
            Return Me.organizaceNazevField
        End Get
        Set
            Me.organizaceNazevField = value
        End Set
    End Property
    
    Public Property Partner() As PAPDetailPartnerType6
        Get
            Return Me.partnerField
        End Get
        Set
            Me.partnerField = value
        End Set
    End Property
    
    Public Property CastkaVysvetlovana() As FinancniCastkaType
        Get
            Return Me.castkaVysvetlovanaField
        End Get
        Set
            Me.castkaVysvetlovanaField = value
        End Set
    End Property
    
    Public Property Vysvetleni() As TextType
        Get
            Return Me.vysvetleniField
        End Get
        Set
            ' Vysvetleni is the last property, so its element closes each Radek.
            Me.vysvetleniField = value
        End Set
    End Property
End Class

#End Region
End Namespace

' Maps the summary report of the urn:cz:isvs:micr:schemas:PAP:Prehled:v1 namespace to XML.
' VykazPAPSouhrn holds a header, a comment and nine part objects, Cast1 to Cast9. The part classes
' below hold column lists of Radek rows, and each row pairs a PolozkaCislo with a Castka.
' Serialization descends from the report through each part to its column wrapper elements and then
' to the individual Radek items. Cast1 has four columns, Sloupec01 to Sloupec04, while Cast2 and
' Cast3 have Sloupec05 and Sloupec06; each of these parts has its own row type and item-number
' type, so rows cannot be moved between parts without conversion.
Imports System.Xml.Serialization

Namespace vMon

#Region " XML Serialization Classes"

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class VykazPAPSouhrn
    
    ''' <summary>
    ''' The header comes first, then Komentar, then the parts in numeric order, and the serializer
    ''' keeps this declaration order in the XML.
    ''' </summary>
    Private vykazHlavickaField As VykazHlavickaType
    
    Private komentarField As TextType
    
    ''' <summary>
    ''' Each part is a single object rather than an array, so a report carries at most one element
    ''' per part. Cast1 to Cast3 are classes, so leaving one of them Nothing writes no element for
    ''' that part.
    ''' </summary>
    Private cast1Field As VykazPAPSouhrnCast1
    
    Private cast2Field As VykazPAPSouhrnCast2
    
    Private cast3Field As VykazPAPSouhrnCast3
    
    Private cast4Field As VykazPAPSouhrnCast4
    
    Private cast5Field As VykazPAPSouhrnCast5
    
    Private cast6Field As VykazPAPSouhrnCast6
    
    Private cast7Field As VykazPAPSouhrnCast7
    
    Private cast8Field As VykazPAPSouhrnCast8
    
    Private cast9Field As VykazPAPSouhrnCast9
    
    Public Property VykazHlavicka() As VykazHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = value
        End Set
    End Property
    
    Public Property Komentar() As TextType
        Get
            Return Me.komentarField
        End Get
        Set
            Me.komentarField = value
        End Set
    End Property
    
    Public Property Cast1() As VykazPAPSouhrnCast1
        Get
            ' The getter returns the part object itself, so filling its columns through this
            ' property changes the report.
            Return Me.cast1Field
        End Get
        Set
            Me.cast1Field = value
        End Set
    End Property
    
    Public Property Cast2() As VykazPAPSouhrnCast2
        Get
            Return Me.cast2Field
        End Get
        Set
            Me.cast2Field = value
        End Set
    End Property
    
    Public Property Cast3() As VykazPAPSouhrnCast3
        Get
            Return Me.cast3Field
        End Get
        Set
            Me.cast3Field = value
        End Set
    End Property
    
    Public Property Cast4() As VykazPAPSouhrnCast4
        Get
            Return Me.cast4Field
        End Get
        Set
            Me.cast4Field = value
        End Set
    End Property
    
    Public Property Cast5() As VykazPAPSouhrnCast5
        Get
            Return Me.cast5Field
        End Get
        Set
            Me.cast5Field = value
        End Set
    End Property
    
    Public Property Cast6() As VykazPAPSouhrnCast6
        Get
            Return Me.cast6Field
        End Get
        Set
            Me.cast6Field = value
        End Set
    End Property
    
    Public Property Cast7() As VykazPAPSouhrnCast7
        Get
            Return Me.cast7Field
        End Get
        Set
            Me.cast7Field = value
        End Set
    End Property
    
    Public Property Cast8() As VykazPAPSouhrnCast8
        Get
            Return Me.cast8Field
        End Get
        Set
            Me.cast8Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' Cast9 is declared last, so its element is the final child of the report.
    ''' </summary>
    Public Property Cast9() As VykazPAPSouhrnCast9
        Get
            Return Me.cast9Field
        End Get
        Set
            Me.cast9Field = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class VykazPAPSouhrnCast1
    
    ''' <summary>
    ''' Four column arrays of the same row type are kept side by side, but nothing keeps their
    ''' lengths or item numbers aligned. A row in Sloupec01 has no link to the row at the same index
    ''' in Sloupec02.
    ''' </summary>
    Private sloupec01Field() As Cast1RadekPlnyTypeRadek
    
    Private sloupec02Field() As Cast1RadekPlnyTypeRadek
    
    Private sloupec03Field() As Cast1RadekPlnyTypeRadek
    
    Private sloupec04Field() As Cast1RadekPlnyTypeRadek
    
    ''' <summary>
    ''' This is written as a Sloupec01 wrapper with Radek children. Nothing entries are dropped
    ''' because IsNullable is false, so the written count can be lower than the array length; for
    ''' example, an array of three entries with one Nothing writes two Radek elements.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec01() As Cast1RadekPlnyTypeRadek()
        Get
            Return Me.sloupec01Field
        End Get
        Set
            Me.sloupec01Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' This property uses the same wrapper-plus-Radek mapping, written after Sloupec01 because of
    ''' declaration order.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec02() As Cast1RadekPlnyTypeRadek()
        Get
            Return Me.sloupec02Field
        End Get
        Set
            Me.sloupec02Field = value
        End Set
    End Property
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec03() As Cast1RadekPlnyTypeRadek()
        Get
            Return Me.sloupec03Field
        End Get
        Set
            Me.sloupec03Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' This is the last column of Cast1, so its wrapper is the final child of the Cast1 element.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec04() As Cast1RadekPlnyTypeRadek()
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
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class Cast1RadekPlnyTypeRadek
    
    ''' <summary>
    ''' This row type is shared by all four Cast1 columns, and its item-number type,
    ''' Cast1PolozkaCisloPlnaType, is separate from the ones used by the Cast2 and Cast3 rows.
    ''' </summary>
    Private polozkaCisloField As Cast1PolozkaCisloPlnaType
    
    Private castkaField As FinancniCastkaType
    
    Public Property PolozkaCislo() As Cast1PolozkaCisloPlnaType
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

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class VykazPAPSouhrnCast2
    
    ''' <summary>
    ''' Cast2 numbers its columns from Sloupec05, not Sloupec01. Property names are the element
    ''' names, so renaming a property renames the XML element.
    ''' </summary>
    Private sloupec05Field() As Cast2RadekPlnyTypeRadek
    
    Private sloupec06Field() As Cast2RadekPlnyTypeRadek
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec05() As Cast2RadekPlnyTypeRadek()
        Get
            Return Me.sloupec05Field
        End Get
        Set
            Me.sloupec05Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' The property maps the same way as Sloupec05, and a Nothing array leaves out the Sloupec06
    ''' wrapper entirely.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec06() As Cast2RadekPlnyTypeRadek()
        Get
            Return Me.sloupec06Field
        End Get
        Set
            Me.sloupec06Field = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class Cast2RadekPlnyTypeRadek
    
    ''' <summary>
    ''' Cast2's row has the same shape as Cast1RadekPlnyTypeRadek but is a separate type, so a Cast1
    ''' row cannot be placed into a Cast2 column.
    ''' </summary>
    Private polozkaCisloField As Cast2PolozkaCisloPlnaType
    
    Private castkaField As FinancniCastkaType
    
    Public Property PolozkaCislo() As Cast2PolozkaCisloPlnaType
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

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class VykazPAPSouhrnCast3
    
    ''' <summary>
    ''' Cast3 mirrors Cast2 column for column but uses its own row type, Cast3RadekPlnyTypeRadek.
    ''' </summary>
    Private sloupec05Field() As Cast3RadekPlnyTypeRadek
    
    Private sloupec06Field() As Cast3RadekPlnyTypeRadek
    
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec05() As Cast3RadekPlnyTypeRadek()
        Get
            Return Me.sloupec05Field
        End Get
        Set
            Me.sloupec05Field = value
        End Set
    End Property
    
    ''' <summary>
    ''' The serializer writes an empty array as an empty Sloupec06 wrapper, which differs from
    ''' Nothing, where the wrapper is left out.
    ''' </summary>
    <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
    Public Property Sloupec06() As Cast3RadekPlnyTypeRadek()
        Get
            Return Me.sloupec06Field
        End Get
        Set
            Me.sloupec06Field = value
        End Set
    End Property
End Class

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.SerializableAttribute(),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:PAP:Prehled:v1")>  _
Partial Public Class Cast3RadekPlnyTypeRadek
    
    ''' <summary>
    ''' The item number here uses Cast3PolozkaCisloPlnaType, which keeps Cast3 rows apart from the
    ''' other parts.
    ''' </summary>
    Private polozkaCisloField As Cast3PolozkaCisloPlnaType
    
    Private castkaField As FinancniCastkaType
    
    Public Property PolozkaCislo() As Cast3PolozkaCisloPlnaType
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
            ' The amount is stored as given; no sum across rows or columns is kept anywhere in
            ' these classes.
            Me.castkaField = value
        End Set
    End Property
End Class

#End Region
End Namespace

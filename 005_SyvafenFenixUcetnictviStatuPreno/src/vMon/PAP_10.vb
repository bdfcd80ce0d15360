' Maps the detail sections PAP Cast10 through Cast13 onto objects for the XML serializer. Each
' section has a header-and-rows class, VykazPAPDetailP10, P11, P12 or P13, and a row class holding
' an item number, partner data and numbered column amounts. Rows are written as repeated Radek
' elements directly under the section, with no wrapper. Each section class has its own XML
' namespace. A few row properties are placed in the StatementTypes namespace instead. As elsewhere
' in this folder, properties only store values, and the attributes and declaration order fix the
' XML layout.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace vMon

    ''' <summary>
    ''' An anonymous type in the Cast10 namespace. The header and the Radek elements it writes are
    ''' qualified with that namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast10:v1")>  _
    Public Class VykazPAPDetailP10

        Private vykazHlavickaField As VykazHlavickaType

        ''' <summary>
        ''' Nothing here means no Radek elements are written for this section.
        ''' </summary>
        Private radekField() As VykazPAPDetailP10Radek

        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set(value As VykazHlavickaType)
                Me.vykazHlavickaField = value
            End Set
        End Property

        ''' <summary>
        ''' XmlElement on an array flattens it. Each entry becomes its own Radek element directly
        ''' after the header, without a wrapping element. For example, an array of three rows is
        ''' written as three consecutive Radek elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Radek")>
        Public Property Radek() As VykazPAPDetailP10Radek()
            Get
                Return Me.radekField
            End Get
            Set(value As VykazPAPDetailP10Radek())
                Me.radekField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A Cast10 row: an item number, zero or more partners, three public-contract identifiers and
    ''' four amount columns, written in that order.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast10:v1")>  _
    Public Class VykazPAPDetailP10Radek

        Private polozkaCisloField As Detail10PolozkaCisloVycetType

        ''' <summary>
        ''' Only in this section are partners an array. In Cast11 and Cast12 each row holds a single
        ''' partner of a different partner class.
        ''' </summary>
        Private partnerField() As PAPDetailPartnerType

        Private verejnaZakazkaCisloEvidencniEtrzisteField As VerejnaZakazkaCisloEvidencniEtrzisteType

        Private verejnaZakazkaCisloEvidencniProfilField As VerejnaZakazkaCisloEvidencniProfilType

        Private verejnaZakazkaCisloEvidencniVestnikField As VerejnaZakazkaCisloEvidencniVestnikType

        Private sloupec01Field As FinancniCastkaType

        Private sloupec02Field As FinancniCastkaType

        Private sloupec03Field As FinancniCastkaType

        Private sloupec04Field As FinancniCastkaType

        Public Property PolozkaCislo() As Detail10PolozkaCisloVycetType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(value As Detail10PolozkaCisloVycetType)
                Me.polozkaCisloField = value
            End Set
        End Property

        ''' <summary>
        ''' Flattened like Radek. Every array entry is written as its own Partner element inside the
        ''' row, and Nothing writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Partner")>
        Public Property Partner() As PAPDetailPartnerType()
            Get
                Return Me.partnerField
            End Get
            Set(value As PAPDetailPartnerType())
                Me.partnerField = value
            End Set
        End Property

        ''' <summary>
        ''' This element and the next two are written in the StatementTypes namespace rather than
        ''' Cast10. Removing the Namespace argument would move them into Cast10, and documents that
        ''' use StatementTypes would then no longer match.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VerejnaZakazkaCisloEvidencniEtrziste() As VerejnaZakazkaCisloEvidencniEtrzisteType
            Get
                Return Me.verejnaZakazkaCisloEvidencniEtrzisteField
            End Get
            Set(value As VerejnaZakazkaCisloEvidencniEtrzisteType)
                Me.verejnaZakazkaCisloEvidencniEtrzisteField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VerejnaZakazkaCisloEvidencniProfil() As VerejnaZakazkaCisloEvidencniProfilType
            Get
                Return Me.verejnaZakazkaCisloEvidencniProfilField
            End Get
            Set(value As VerejnaZakazkaCisloEvidencniProfilType)
                Me.verejnaZakazkaCisloEvidencniProfilField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:isvs:micr:schemas:StatementTypes:v1")>
        Public Property VerejnaZakazkaCisloEvidencniVestnik() As VerejnaZakazkaCisloEvidencniVestnikType
            Get
                Return Me.verejnaZakazkaCisloEvidencniVestnikField
            End Get
            Set(value As VerejnaZakazkaCisloEvidencniVestnikType)
                Me.verejnaZakazkaCisloEvidencniVestnikField = value
            End Set
        End Property

        ''' <summary>
        ''' The four amount columns follow the identifiers, and their numbering sets their output
        ''' order.
        ''' </summary>
        Public Property Sloupec01() As FinancniCastkaType
            Get
                Return Me.sloupec01Field
            End Get
            Set(value As FinancniCastkaType)
                Me.sloupec01Field = value
            End Set
        End Property

        Public Property Sloupec02() As FinancniCastkaType
            Get
                Return Me.sloupec02Field
            End Get
            Set(value As FinancniCastkaType)
                Me.sloupec02Field = value
            End Set
        End Property

        Public Property Sloupec03() As FinancniCastkaType
            Get
                Return Me.sloupec03Field
            End Get
            Set(value As FinancniCastkaType)
                Me.sloupec03Field = value
            End Set
        End Property

        Public Property Sloupec04() As FinancniCastkaType
            Get
                Return Me.sloupec04Field
            End Get
            Set(value As FinancniCastkaType)
                Me.sloupec04Field = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Same header-plus-flattened-rows shape as VykazPAPDetailP10, but in the Cast11 namespace with
    ''' its own row class.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast11:v1")>  _
    Public Class VykazPAPDetailP11

        Private vykazHlavickaField As VykazHlavickaType

        Private radekField() As VykazPAPDetailP11Radek

        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set(value As VykazHlavickaType)
                Me.vykazHlavickaField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("Radek")>
        Public Property Radek() As VykazPAPDetailP11Radek()
            Get
                Return Me.radekField
            End Get
            Set(value As VykazPAPDetailP11Radek())
                Me.radekField = value
            End Set
        End Property

    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast11:v1")>  _
    Public Class VykazPAPDetailP11Radek

        Private polozkaCisloField As Detail11PolozkaCisloVycetType

        ''' <summary>
        ''' A single partner, not an array. Here the type is PAPDetailPartnerType1, not the array
        ''' element type used in Cast10.
        ''' </summary>
        Private partnerField As PAPDetailPartnerType1

        Private sloupec05Field As FinancniCastkaType

        Private sloupec06Field As FinancniCastkaType

        ''' <summary>
        ''' Unlike the neighbouring columns, this one is typed ProcentoType, not FinancniCastkaType.
        ''' </summary>
        Private sloupec08Field As ProcentoType

        Public Property PolozkaCislo() As Detail11PolozkaCisloVycetType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(value As Detail11PolozkaCisloVycetType)
                Me.polozkaCisloField = value
            End Set
        End Property

        Public Property Partner() As PAPDetailPartnerType1
            Get
                Return Me.partnerField
            End Get
            Set(value As PAPDetailPartnerType1)
                Me.partnerField = value
            End Set
        End Property

        Public Property Sloupec05() As FinancniCastkaType
            Get
                Return Me.sloupec05Field
            End Get
            Set(value As FinancniCastkaType)
                Me.sloupec05Field = value
            End Set
        End Property

        Public Property Sloupec06() As FinancniCastkaType
            Get
                Return Me.sloupec06Field
            End Get
            Set(value As FinancniCastkaType)
                Me.sloupec06Field = value
            End Set
        End Property

        Public Property Sloupec08() As ProcentoType
            Get
                Return Me.sloupec08Field
            End Get
            Set(value As ProcentoType)
                Me.sloupec08Field = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' Same header-plus-flattened-rows shape again, in the Cast12 namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast12:v1")>  _
    Public Class VykazPAPDetailP12

        Private vykazHlavickaField As VykazHlavickaType

        Private radekField() As VykazPAPDetailP12Radek

        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set(value As VykazHlavickaType)
                Me.vykazHlavickaField = value
            End Set
        End Property

        <System.Xml.Serialization.XmlElementAttribute("Radek")>
        Public Property Radek() As VykazPAPDetailP12Radek()
            Get
                Return Me.radekField
            End Get
            Set(value As VykazPAPDetailP12Radek())
                Me.radekField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A Cast12 row. It adds a change-type property between the item number and the partner and
    ''' carries one amount column.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast12:v1")>  _
    Public Class VykazPAPDetailP12Radek

        Private polozkaCisloField As Detail12PolozkaCisloVycetType

        ''' <summary>
        ''' Typed as ZmenaTypType1, the Cast12-specific subclass declared below.
        ''' </summary>
        Private zmenaTypField As ZmenaTypType1

        Private partnerField As PAPDetailPartnerType2

        Private sloupec07Field As FinancniCastkaType

        Public Property PolozkaCislo() As Detail12PolozkaCisloVycetType
            Get
                Return Me.polozkaCisloField
            End Get
            Set(value As Detail12PolozkaCisloVycetType)
                Me.polozkaCisloField = value
            End Set
        End Property

        Public Property ZmenaTyp() As ZmenaTypType1
            Get
                Return Me.zmenaTypField
            End Get
            Set(value As ZmenaTypType1)
                Me.zmenaTypField = value
            End Set
        End Property

        Public Property Partner() As PAPDetailPartnerType2
            Get
                Return Me.partnerField
            End Get
            Set(value As PAPDetailPartnerType2)
                Me.partnerField = value
            End Set
        End Property

        Public Property Sloupec07() As FinancniCastkaType
            Get
                Return Me.sloupec07Field
            End Get
            Set(value As FinancniCastkaType)
                Me.sloupec07Field = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' TypeName keeps the XML type name ZmenaTypType in the Cast12 namespace, whatever the class is
    ''' called. The class adds no members to IdentifikatorType. Its only role is to place that
    ''' inherited content under the Cast12 type name and namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="ZmenaTypType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast12:v1")>  _
    Public Class ZmenaTypType1
        Inherits IdentifikatorType

    End Class

    ''' <summary>
    ''' The Cast13 section follows the same header-plus-flattened-rows pattern in the Cast13
    ''' namespace.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast13:v1")>  _
    Public Class VykazPAPDetailP13

        Private vykazHlavickaField As VykazHlavickaType

        Private radekField() As VykazPAPDetailP13Radek

        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set(value As VykazHlavickaType)
                Me.vykazHlavickaField = value
            End Set
        End Property

        ''' <summary>
        ''' Each VykazPAPDetailP13Radek entry is written as a separate Radek element, and a Nothing
        ''' array writes no rows.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Radek")>
        Public Property Radek() As VykazPAPDetailP13Radek()
            Get
                Return Me.radekField
            End Get
            Set(value As VykazPAPDetailP13Radek())
                Me.radekField = value
            End Set
        End Property

    End Class

End Namespace

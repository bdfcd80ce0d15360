' Maps one statement document in the NAR_1_12_U namespace onto objects for the XML serializer.
' VykazNAR112U carries a header, CastI rows of type VykazNAR112UVykazRadek and CastII rows of type
' VykazNAR112UVykazRadek1. Both row classes carry the same fourteen FinancniCastkaType amounts in
' the same order. They differ only in the leading properties that identify the row: a name and row
' number in CastI, and five classification properties in CastII. Nothing here computes, totals or
' checks amounts. Each property holds exactly what the caller or the deserializer put in it.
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
    ''' An anonymous type in the NAR_1_12_U namespace, so its child elements are qualified with that
    ''' namespace. Serializable lets runtime serialization handle instances as long as the
    ''' referenced types allow it as well.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:NAR_1_12_U:v1")>  _
    Public Class VykazNAR112U

        ''' <summary>
        ''' The header comes first in declaration order, so it is written before both parts.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType

        ''' <summary>
        ''' Stays Nothing until it is assigned or a CastI element is read. Code that walks the rows
        ''' has to handle Nothing as well as an empty array.
        ''' </summary>
        Private castIField() As VykazNAR112UVykazRadek

        ''' <summary>
        ''' Holds the CastII rows, which use the classification-based row class, not the named-row
        ''' class used for CastI.
        ''' </summary>
        Private castIIField() As VykazNAR112UVykazRadek1

        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set(value As VykazHlavickaType)
                Me.vykazHlavickaField = value
            End Set
        End Property

        ''' <summary>
        ''' Serialized as a CastI wrapper element containing repeated VykazRadek elements, one per
        ''' array entry. Nothing entries are skipped because IsNullable is False. When the array
        ''' itself is Nothing, no CastI element is written.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=False)>
        Public Property CastI() As VykazNAR112UVykazRadek()
            Get
                Return Me.castIField
            End Get
            Set(value As VykazNAR112UVykazRadek())
                Me.castIField = value
            End Set
        End Property

        ''' <summary>
        ''' Uses the same item element name as CastI. On reading, the enclosing CastII element alone
        ''' decides that items become VykazNAR112UVykazRadek1.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=False)>
        Public Property CastII() As VykazNAR112UVykazRadek1()
            Get
                Return Me.castIIField
            End Get
            Set(value As VykazNAR112UVykazRadek1())
                Me.castIIField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A row of part I. Two identifying properties come first, followed by fourteen amount
    ''' properties whose declaration order is the element order in the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:NAR_1_12_U:v1")>  _
    Public Class VykazNAR112UVykazRadek

        ''' <summary>
        ''' Typed as UkazatelNazevType, which identifies the row together with RadekCislo. Because
        ''' it is declared first, its element precedes the row number.
        ''' </summary>
        Private ukazatelNazevField As UkazatelNazevType

        Private radekCisloField As RadekCisloType

        Private rozpocetSchvalenyRokMinulyField As FinancniCastkaType

        Private rozpocetPoZmenachRokMinulyField As FinancniCastkaType

        Private rozpocetKonecnyRokMinulyField As FinancniCastkaType

        Private vydajeSkutecneRokMinulyField As FinancniCastkaType

        ''' <summary>
        ''' The value is stored as supplied. The class does no arithmetic between this property and
        ''' the budget or expenditure amounts, so any consistency between them has to be ensured by
        ''' whoever fills the row.
        ''' </summary>
        Private rozdilRozpocetVydajeField As FinancniCastkaType

        ''' <summary>
        ''' From here on, eight of the remaining nine fields share a common name prefix. Their
        ''' written order follows these declarations, so inserting a new amount changes the position
        ''' of every later element.
        ''' </summary>
        Private narokyStavRokMinulyField As FinancniCastkaType

        Private narokyStavRokBeznyField As FinancniCastkaType

        Private narokySnizeniPrekroceniRozpoctuField As FinancniCastkaType

        Private narokySnizeniProgramySkonceneField As FinancniCastkaType

        Private narokySnizeniRozhodnutiVladyField As FinancniCastkaType

        Private narokySnizeniOSSField As FinancniCastkaType

        Private narokySnizeniUcelNarozpoctovaniField As FinancniCastkaType

        Private narokySnizeniRokBeznyField As FinancniCastkaType

        Private narokyStavRokBeznyKdatuField As FinancniCastkaType

        ''' <summary>
        ''' Each accessor is a direct pass-through to its field. Setting Nothing is allowed and is
        ''' stored as is.
        ''' </summary>
        Public Property UkazatelNazev() As UkazatelNazevType
            Get
                Return Me.ukazatelNazevField
            End Get
            Set(value As UkazatelNazevType)
                Me.ukazatelNazevField = value
            End Set
        End Property

        Public Property RadekCislo() As RadekCisloType
            Get
                Return Me.radekCisloField
            End Get
            Set(value As RadekCisloType)
                Me.radekCisloField = value
            End Set
        End Property

        Public Property RozpocetSchvalenyRokMinuly() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyRokMinulyField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozpocetSchvalenyRokMinulyField = value
            End Set
        End Property

        Public Property RozpocetPoZmenachRokMinuly() As FinancniCastkaType
            Get
                Return Me.rozpocetPoZmenachRokMinulyField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozpocetPoZmenachRokMinulyField = value
            End Set
        End Property

        Public Property RozpocetKonecnyRokMinuly() As FinancniCastkaType
            Get
                Return Me.rozpocetKonecnyRokMinulyField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozpocetKonecnyRokMinulyField = value
            End Set
        End Property

        Public Property VydajeSkutecneRokMinuly() As FinancniCastkaType
            Get
                Return Me.vydajeSkutecneRokMinulyField
            End Get
            Set(value As FinancniCastkaType)
                Me.vydajeSkutecneRokMinulyField = value
            End Set
        End Property

        ''' <summary>
        ''' Plain storage like the others. Reading this property does not recompute anything from
        ''' the other amounts.
        ''' </summary>
        Public Property RozdilRozpocetVydaje() As FinancniCastkaType
            Get
                Return Me.rozdilRozpocetVydajeField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozdilRozpocetVydajeField = value
            End Set
        End Property

        Public Property NarokyStavRokMinuly() As FinancniCastkaType
            Get
                Return Me.narokyStavRokMinulyField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokyStavRokMinulyField = value
            End Set
        End Property

        Public Property NarokyStavRokBezny() As FinancniCastkaType
            Get
                Return Me.narokyStavRokBeznyField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokyStavRokBeznyField = value
            End Set
        End Property

        Public Property NarokySnizeniPrekroceniRozpoctu() As FinancniCastkaType
            Get
                Return Me.narokySnizeniPrekroceniRozpoctuField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokySnizeniPrekroceniRozpoctuField = value
            End Set
        End Property

        Public Property NarokySnizeniProgramySkoncene() As FinancniCastkaType
            Get
                Return Me.narokySnizeniProgramySkonceneField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokySnizeniProgramySkonceneField = value
            End Set
        End Property

        Public Property NarokySnizeniRozhodnutiVlady() As FinancniCastkaType
            Get
                Return Me.narokySnizeniRozhodnutiVladyField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokySnizeniRozhodnutiVladyField = value
            End Set
        End Property

        Public Property NarokySnizeniOSS() As FinancniCastkaType
            Get
                Return Me.narokySnizeniOSSField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokySnizeniOSSField = value
            End Set
        End Property

        Public Property NarokySnizeniUcelNarozpoctovani() As FinancniCastkaType
            Get
                Return Me.narokySnizeniUcelNarozpoctovaniField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokySnizeniUcelNarozpoctovaniField = value
            End Set
        End Property

        Public Property NarokySnizeniRokBezny() As FinancniCastkaType
            Get
                Return Me.narokySnizeniRokBeznyField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokySnizeniRokBeznyField = value
            End Set
        End Property

        Public Property NarokyStavRokBeznyKdatu() As FinancniCastkaType
            Get
                Return Me.narokyStavRokBeznyKdatuField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokyStavRokBeznyKdatuField = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' A row of part II. Five classification properties replace the name and row number of part I.
    ''' The fourteen amount properties match VykazNAR112UVykazRadek in name, type and order, so an
    ''' amount added to one row class is normally added to the other as well.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, [Namespace]:="urn:cz:isvs:micr:schemas:NAR_1_12_U:v1")>  _
    Public Class VykazNAR112UVykazRadek1

        ''' <summary>
        ''' First of the five classification fields, which are written in this order before any
        ''' amount.
        ''' </summary>
        Private zdrojField As FinancovaniZdrojType

        Private nastrojField As FinancovaniNastrojType

        Private programField As FinancovaniProgramoveType

        Private ucelField As ProstredkyRozpoctoveUcelType

        Private vyzkumVyvojInovaceField As VyzkumVyvojInovaceType

        Private rozpocetSchvalenyRokMinulyField As FinancniCastkaType

        Private rozpocetPoZmenachRokMinulyField As FinancniCastkaType

        Private rozpocetKonecnyRokMinulyField As FinancniCastkaType

        Private vydajeSkutecneRokMinulyField As FinancniCastkaType

        Private rozdilRozpocetVydajeField As FinancniCastkaType

        Private narokyStavRokMinulyField As FinancniCastkaType

        Private narokyStavRokBeznyField As FinancniCastkaType

        Private narokySnizeniPrekroceniRozpoctuField As FinancniCastkaType

        Private narokySnizeniProgramySkonceneField As FinancniCastkaType

        Private narokySnizeniRozhodnutiVladyField As FinancniCastkaType

        Private narokySnizeniOSSField As FinancniCastkaType

        Private narokySnizeniUcelNarozpoctovaniField As FinancniCastkaType

        Private narokySnizeniRokBeznyField As FinancniCastkaType

        Private narokyStavRokBeznyKdatuField As FinancniCastkaType

        ''' <summary>
        ''' Stores the value without checks, like every accessor in this class.
        ''' </summary>
        Public Property Zdroj() As FinancovaniZdrojType
            Get
                Return Me.zdrojField
            End Get
            Set(value As FinancovaniZdrojType)
                Me.zdrojField = value
            End Set
        End Property

        Public Property Nastroj() As FinancovaniNastrojType
            Get
                Return Me.nastrojField
            End Get
            Set(value As FinancovaniNastrojType)
                Me.nastrojField = value
            End Set
        End Property

        Public Property Program() As FinancovaniProgramoveType
            Get
                Return Me.programField
            End Get
            Set(value As FinancovaniProgramoveType)
                Me.programField = value
            End Set
        End Property

        Public Property Ucel() As ProstredkyRozpoctoveUcelType
            Get
                Return Me.ucelField
            End Get
            Set(value As ProstredkyRozpoctoveUcelType)
                Me.ucelField = value
            End Set
        End Property

        Public Property VyzkumVyvojInovace() As VyzkumVyvojInovaceType
            Get
                Return Me.vyzkumVyvojInovaceField
            End Get
            Set(value As VyzkumVyvojInovaceType)
                Me.vyzkumVyvojInovaceField = value
            End Set
        End Property

        Public Property RozpocetSchvalenyRokMinuly() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyRokMinulyField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozpocetSchvalenyRokMinulyField = value
            End Set
        End Property

        Public Property RozpocetPoZmenachRokMinuly() As FinancniCastkaType
            Get
                Return Me.rozpocetPoZmenachRokMinulyField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozpocetPoZmenachRokMinulyField = value
            End Set
        End Property

        Public Property RozpocetKonecnyRokMinuly() As FinancniCastkaType
            Get
                Return Me.rozpocetKonecnyRokMinulyField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozpocetKonecnyRokMinulyField = value
            End Set
        End Property

        Public Property VydajeSkutecneRokMinuly() As FinancniCastkaType
            Get
                Return Me.vydajeSkutecneRokMinulyField
            End Get
            Set(value As FinancniCastkaType)
                Me.vydajeSkutecneRokMinulyField = value
            End Set
        End Property

        ''' <summary>
        ''' Holds a supplied value. No difference is calculated in this class.
        ''' </summary>
        Public Property RozdilRozpocetVydaje() As FinancniCastkaType
            Get
                Return Me.rozdilRozpocetVydajeField
            End Get
            Set(value As FinancniCastkaType)
                Me.rozdilRozpocetVydajeField = value
            End Set
        End Property

        Public Property NarokyStavRokMinuly() As FinancniCastkaType
            Get
                Return Me.narokyStavRokMinulyField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokyStavRokMinulyField = value
            End Set
        End Property

        Public Property NarokyStavRokBezny() As FinancniCastkaType
            Get
                Return Me.narokyStavRokBeznyField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokyStavRokBeznyField = value
            End Set
        End Property

        Public Property NarokySnizeniPrekroceniRozpoctu() As FinancniCastkaType
            Get
                Return Me.narokySnizeniPrekroceniRozpoctuField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokySnizeniPrekroceniRozpoctuField = value
            End Set
        End Property

        Public Property NarokySnizeniProgramySkoncene() As FinancniCastkaType
            Get
                Return Me.narokySnizeniProgramySkonceneField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokySnizeniProgramySkonceneField = value
            End Set
        End Property

        Public Property NarokySnizeniRozhodnutiVlady() As FinancniCastkaType
            Get
                Return Me.narokySnizeniRozhodnutiVladyField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokySnizeniRozhodnutiVladyField = value
            End Set
        End Property

        Public Property NarokySnizeniOSS() As FinancniCastkaType
            Get
                Return Me.narokySnizeniOSSField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokySnizeniOSSField = value
            End Set
        End Property

        Public Property NarokySnizeniUcelNarozpoctovani() As FinancniCastkaType
            Get
                Return Me.narokySnizeniUcelNarozpoctovaniField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokySnizeniUcelNarozpoctovaniField = value
            End Set
        End Property

        Public Property NarokySnizeniRokBezny() As FinancniCastkaType
            Get
                Return Me.narokySnizeniRokBeznyField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokySnizeniRokBeznyField = value
            End Set
        End Property

        ''' <summary>
        ''' Declared last, so its element closes each part II row.
        ''' </summary>
        Public Property NarokyStavRokBeznyKdatu() As FinancniCastkaType
            Get
                Return Me.narokyStavRokBeznyKdatuField
            End Get
            Set(value As FinancniCastkaType)
                Me.narokyStavRokBeznyKdatuField = value
            End Set
        End Property

    End Class

End Namespace

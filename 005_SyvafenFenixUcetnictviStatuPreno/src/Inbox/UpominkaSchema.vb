' Maps one UpominkaZaznamUcetni record to XML. It holds a SubjektICO value, an UpominkaTyp code, a
' report kind, a report date, three dates of one shared restricted-range date type and a Popis
' text. The record class has no constructor, so each property is Nothing until set and is omitted
' from output while Nothing. UpominkaTypType adds no members to IdentifikatorType; it only gives
' that content its own type in this namespace.
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Namespace Inbox

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")>  _
    Public Class UpominkaZaznamUcetni

        Private subjektICOField As SubjektICOType

        Private upominkaTypField As UpominkaTypType

        ''' <summary>
        ''' Uses DruhReportuType, like MessageHeaderType.RecordType, so a header's record type can
        ''' be assigned here directly.
        ''' </summary>
        Private vykazTypField As DruhReportuType

        Private datumVykazField As DatumVykazType

        ''' <summary>
        ''' All three date fields share DatumXMLOmezenyRozsahType and differ only by element name,
        ''' so the compiler will not catch a value assigned to the wrong one of them.
        ''' </summary>
        Private datumOdeslaniZmeskanyField As DatumXMLOmezenyRozsahType

        Private datumOdeslaniNovyField As DatumXMLOmezenyRozsahType

        Private datumOdeslaniUpominkyField As DatumXMLOmezenyRozsahType

        ''' <summary>
        ''' Declared last, so Popis is written after the three dates in serialized output.
        ''' </summary>
        Private popisField As TextType
        '''<remarks/>
        Public Property SubjektICO() As SubjektICOType
            Get
                Return Me.subjektICOField
            End Get
            Set
                Me.subjektICOField = value
            End Set
        End Property

        '''<remarks/>
        Public Property UpominkaTyp() As UpominkaTypType
            Get
                Return Me.upominkaTypField
            End Get
            Set
                Me.upominkaTypField = value
            End Set
        End Property

        '''<remarks/>
        Public Property VykazTyp() As DruhReportuType
            Get
                Return Me.vykazTypField
            End Get
            Set
                Me.vykazTypField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DatumVykaz() As DatumVykazType
            Get
                Return Me.datumVykazField
            End Get
            Set
                Me.datumVykazField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DatumOdeslaniZmeskany() As DatumXMLOmezenyRozsahType
            Get
                Return Me.datumOdeslaniZmeskanyField
            End Get
            Set
                Me.datumOdeslaniZmeskanyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DatumOdeslaniNovy() As DatumXMLOmezenyRozsahType
            Get
                Return Me.datumOdeslaniNovyField
            End Get
            Set
                Me.datumOdeslaniNovyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property DatumOdeslaniUpominky() As DatumXMLOmezenyRozsahType
            Get
                Return Me.datumOdeslaniUpominkyField
            End Get
            Set
                Me.datumOdeslaniUpominkyField = value
            End Set
        End Property
        Public Property Popis() As TextType
            Get
                Return Me.popisField
            End Get
            Set
                Me.popisField = value
            End Set
        End Property

    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:isvs:micr:schemas:UpominkaZaznamUcetni:v1")>  _
    Public Class UpominkaTypType
        Inherits IdentifikatorType

    End Class

End Namespace

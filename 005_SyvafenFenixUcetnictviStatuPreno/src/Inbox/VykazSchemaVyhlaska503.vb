' Maps two parts of the UcetniZaverkaPrilohaVyhlaska503 attachment to XML. Part A has eight items:
' six hold a _dokumentObsahType directly. A4 wraps two polozkaA4Type values, ObdobiBezne and
' ObdobiMinule, and A5 wraps two _polozkaA5Type values, StavZacatekRoku and StavKonecObdobi. Part
' E holds four lists of polozkaETypeRadek0 rows, each written as Radek elements inside a wrapper
' named after the list. Only the row class sets defaults in a constructor, so in the other classes
' every member starts as Nothing.
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Namespace Inbox

    ''' <summary>
    ''' AnonymousType marks this as an inline schema type, so its class name is not used as an XML
    ''' type name. The element name comes from whichever parent property holds it.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
    Public Class UcetniZaverkaPrilohaVyhlaska503CastA

        ''' <summary>
        ''' Items A1 to A3 and A6 to A8 share _dokumentObsahType, so a value built for one of them
        ''' can be assigned to any other. Only A4 and A5 need the dedicated classes below.
        ''' </summary>
        Private polozkaA1Field As _dokumentObsahType

        Private polozkaA2Field As _dokumentObsahType

        Private polozkaA3Field As _dokumentObsahType

        ''' <summary>
        ''' Unlike the other items, A4 and A5 are containers. When one is Nothing, its whole item
        ''' element, including both inner values, is left out of the output.
        ''' </summary>
        Private polozkaA4Field As UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4

        Private polozkaA5Field As UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA5

        Private polozkaA6Field As _dokumentObsahType

        Private polozkaA7Field As _dokumentObsahType

        Private polozkaA8Field As _dokumentObsahType

        '''<remarks/>
        Public Property PolozkaA1() As _dokumentObsahType
            Get
                Return Me.polozkaA1Field
            End Get
            Set
                Me.polozkaA1Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property PolozkaA2() As _dokumentObsahType
            Get
                Return Me.polozkaA2Field
            End Get
            Set
                Me.polozkaA2Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property PolozkaA3() As _dokumentObsahType
            Get
                Return Me.polozkaA3Field
            End Get
            Set
                Me.polozkaA3Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property PolozkaA4() As UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4
            Get
                Return Me.polozkaA4Field
            End Get
            Set
                Me.polozkaA4Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property PolozkaA5() As UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA5
            Get
                Return Me.polozkaA5Field
            End Get
            Set
                Me.polozkaA5Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property PolozkaA6() As _dokumentObsahType
            Get
                Return Me.polozkaA6Field
            End Get
            Set
                Me.polozkaA6Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property PolozkaA7() As _dokumentObsahType
            Get
                Return Me.polozkaA7Field
            End Get
            Set
                Me.polozkaA7Field = value
            End Set
        End Property

        '''<remarks/>
        Public Property PolozkaA8() As _dokumentObsahType
            Get
                Return Me.polozkaA8Field
            End Get
            Set
                Me.polozkaA8Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
    Public Class UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA4

        ''' <summary>
        ''' Both values use the same polozkaA4Type and are told apart only by element name.
        ''' Declaration order puts ObdobiBezne before ObdobiMinule in the output.
        ''' </summary>
        Private obdobiBezneField As polozkaA4Type

        Private obdobiMinuleField As polozkaA4Type

        '''<remarks/>
        Public Property ObdobiBezne() As polozkaA4Type
            Get
                Return Me.obdobiBezneField
            End Get
            Set
                Me.obdobiBezneField = value
            End Set
        End Property

        '''<remarks/>
        Public Property ObdobiMinule() As polozkaA4Type
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
    Public Class UcetniZaverkaPrilohaVyhlaska503CastAPolozkaA5

        ''' <summary>
        ''' Both states use _polozkaA5Type. As with A4, swapping the two assignments still compiles
        ''' and serializes, so the element name is the only thing that distinguishes them.
        ''' </summary>
        Private stavZacatekRokuField As _polozkaA5Type

        Private stavKonecObdobiField As _polozkaA5Type

        '''<remarks/>
        Public Property StavZacatekRoku() As _polozkaA5Type
            Get
                Return Me.stavZacatekRokuField
            End Get
            Set
                Me.stavZacatekRokuField = value
            End Set
        End Property

        '''<remarks/>
        Public Property StavKonecObdobi() As _polozkaA5Type
            Get
                Return Me.stavKonecObdobiField
            End Get
            Set
                Me.stavKonecObdobiField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
    Public Class UcetniZaverkaPrilohaVyhlaska503CastE

        ''' <summary>
        ''' Each item is an array written as a wrapper element with one Radek child per row. Rows
        ''' that are Nothing are skipped because IsNullable is false. An absent wrapper leaves the
        ''' array Nothing on read, while an item set to an empty array still writes its wrapper.
        ''' </summary>
        Private polozkaE1Field() As polozkaETypeRadek0

        Private polozkaE2Field() As polozkaETypeRadek0

        Private polozkaE3Field() As polozkaETypeRadek0

        ''' <summary>
        ''' All four lists share the row type, so a row can be moved from one item's array to
        ''' another without conversion.
        ''' </summary>
        Private polozkaE4Field() As polozkaETypeRadek0

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property PolozkaE1() As polozkaETypeRadek0()
            Get
                Return Me.polozkaE1Field
            End Get
            Set
                Me.polozkaE1Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property PolozkaE2() As polozkaETypeRadek0()
            Get
                Return Me.polozkaE2Field
            End Get
            Set
                Me.polozkaE2Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property PolozkaE3() As polozkaETypeRadek0()
            Get
                Return Me.polozkaE3Field
            End Get
            Set
                Me.polozkaE3Field = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property PolozkaE4() As polozkaETypeRadek0()
            Get
                Return Me.polozkaE4Field
            End Get
            Set
                Me.polozkaE4Field = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:UcetniZaverkaPrilohaVyhlaska503:v1")>  _
    Public Class polozkaETypeRadek0

        ''' <summary>
        ''' Only public properties reach the XML, so these fields' leading underscores have no
        ''' effect on element names, which come from Komentar and PolozkaSouvisejici.
        ''' </summary>
        Private _komentarField As _dokumentObsahType

        Private _polozkaSouvisejiciField As TextType
        '''<remarks/>
        Public Property Komentar() As _dokumentObsahType
            Get
                Return Me._komentarField
            End Get
            Set
                Me._komentarField = value
            End Set
        End Property

        Public Property PolozkaSouvisejici() As TextType
            Get
                Return Me._polozkaSouvisejiciField
            End Get
            Set
                Me._polozkaSouvisejiciField = value
            End Set
        End Property
        ''' <summary>
        ''' Creates both members, so every new row has a Komentar and a PolozkaSouvisejici object. A
        ''' row read from input that lacks either element keeps the empty default instead of
        ''' Nothing. The order of the two assignments has no effect.
        ''' </summary>
        Public Sub New()
            MyBase.New()
            Me._polozkaSouvisejiciField = New TextType()
            Me._komentarField = New _dokumentObsahType()
        End Sub
    End Class

End Namespace

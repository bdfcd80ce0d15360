' Holds data classes that XmlSerializer maps to and from elements in the
' urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1 namespace. Three of the classes share one
' shape, a pair of FinancniCastkaType amounts under ObdobiBezne and ObdobiMinule, while
' PolozkaDHodnotaTextType pairs a HodnotaType with a DokumentObsahType. The classes share no state
' and need no call order. Each property only stores and returns a reference, so checking the
' content is left to the code that fills or reads them.
Namespace vMon

    ''' <summary>
    ''' XmlType sets the namespace the serializer writes and expects for this type, so changing it
    ''' changes the documents it reads and writes. DebuggerStepThrough makes the debugger step over
    ''' these plain accessors.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class PolozkaDHodnotaTextType

        ''' <summary>
        ''' Stays Nothing until set; XmlSerializer then writes no Hodnota element, and reading a
        ''' document without one leaves it Nothing.
        ''' </summary>
        Private hodnotaField As HodnotaType

        Private textField As DokumentObsahType

        Public Property Hodnota() As HodnotaType
            Get
                Return Me.hodnotaField
            End Get
            Set(ByVal value As HodnotaType)
                Me.hodnotaField = value
            End Set
        End Property

        ''' <summary>
        ''' No XmlElement attribute renames it, so it maps to an element named Text.
        ''' </summary>
        Public Property Text() As DokumentObsahType
            Get
                Return Me.textField
            End Get
            Set(ByVal value As DokumentObsahType)
                Me.textField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Same members as PolozkaBType and PolozkaA5Type, but a distinct type, so a property typed as
    ''' one of them never accepts another.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class PolozkaCType

        Private obdobiBezneField As FinancniCastkaType

        ''' <summary>
        ''' Independent of obdobiBezneField: setting one never touches the other, so either amount
        ''' may be present alone.
        ''' </summary>
        Private obdobiMinuleField As FinancniCastkaType

        Public Property ObdobiBezne() As FinancniCastkaType
            Get
                Return Me.obdobiBezneField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.obdobiBezneField = value
            End Set
        End Property

        Public Property ObdobiMinule() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Each property maps by default to an element named after it, here ObdobiBezne and
    ''' ObdobiMinule.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class PolozkaBType

        Private obdobiBezneField As FinancniCastkaType

        Private obdobiMinuleField As FinancniCastkaType

        Public Property ObdobiBezne() As FinancniCastkaType
            Get
                Return Me.obdobiBezneField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.obdobiBezneField = value
            End Set
        End Property

        Public Property ObdobiMinule() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class

    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:UcetniZaverkaPriloha:v1")>  _
    Public Class PolozkaA5Type

        Private obdobiBezneField As FinancniCastkaType

        Private obdobiMinuleField As FinancniCastkaType

        Public Property ObdobiBezne() As FinancniCastkaType
            Get
                Return Me.obdobiBezneField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.obdobiBezneField = value
            End Set
        End Property

        ''' <summary>
        ''' A Nothing value is left out of the output rather than written as an empty element.
        ''' </summary>
        Public Property ObdobiMinule() As FinancniCastkaType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set(ByVal value As FinancniCastkaType)
                Me.obdobiMinuleField = value
            End Set
        End Property
    End Class

End Namespace

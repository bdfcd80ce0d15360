' Maps two statements to XML, each starting with a VykazUcetniHlavickaType header.
' VykazZiskuAztrat holds three arrays of RadekType rows, Naklady, Vynosy and VysledekHospodareni,
' each written as Radek elements inside a wrapper. VykazZiskuAztratVyhlaska503 instead holds two
' sections, UcetTechnicky and UcetNetechnicky, whose classes share one layout of four values. No
' class here has a constructor, so every member is Nothing until assigned or read, and Nothing
' members are left out of serialized output.
Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis
Namespace Inbox

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:VykazZiskuAztrat:v1")>  _
    Public Class VykazZiskuAztrat

        ''' <summary>
        ''' Both statements in this file use this header type, so code that builds a header can
        ''' serve either one.
        ''' </summary>
        Private vykazHlavickaField As VykazUcetniHlavickaType

        ''' <summary>
        ''' Each entry becomes one Radek element inside a wrapper named after the property. Because
        ''' IsNullable is false, Nothing rows are not written. When the wrapper is absent on read,
        ''' the array stays Nothing, so check before iterating.
        ''' </summary>
        Private nakladyField() As RadekType

        Private vynosyField() As RadekType

        ''' <summary>
        ''' Declared after Naklady and Vynosy, so its wrapper and rows come last in the output.
        ''' </summary>
        Private vysledekHospodareniField() As RadekType
        '''<remarks/>
        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Naklady() As RadekType()
            Get
                Return Me.nakladyField
            End Get
            Set
                Me.nakladyField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property Vynosy() As RadekType()
            Get
                Return Me.vynosyField
            End Get
            Set
                Me.vynosyField = value
            End Set
        End Property

        '''<remarks/>
        <System.Xml.Serialization.XmlArrayItemAttribute("Radek", IsNullable:=false)>  _
        Public Property VysledekHospodareni() As RadekType()
            Get
                Return Me.vysledekHospodareniField
            End Get
            Set
                Me.vysledekHospodareniField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")>  _
    Public Class VykazZiskuAztratVyhlaska503

        ''' <summary>
        ''' This statement and its sections are typed in the VykazZiskuAztratVyhlaska503 namespace,
        ''' not the VykazZiskuAztrat one used above. The two statements therefore cannot stand in
        ''' for each other even though they share the header type.
        ''' </summary>
        Private vykazHlavickaField As VykazUcetniHlavickaType

        ''' <summary>
        ''' The two sections are separate classes with the same property names but different value
        ''' types. This one uses ucetTechnickyType, and the other uses ucetNetechnickyType.
        ''' </summary>
        Private ucetTechnickyField As VykazZiskuAztratVyhlaska503UcetTechnicky

        Private ucetNetechnickyField As VykazZiskuAztratVyhlaska503UcetNetechnicky

        '''<remarks/>
        Public Property VykazHlavicka() As VykazUcetniHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property UcetTechnicky() As VykazZiskuAztratVyhlaska503UcetTechnicky
            Get
                Return Me.ucetTechnickyField
            End Get
            Set
                Me.ucetTechnickyField = value
            End Set
        End Property

        '''<remarks/>
        Public Property UcetNetechnicky() As VykazZiskuAztratVyhlaska503UcetNetechnicky
            Get
                Return Me.ucetNetechnickyField
            End Get
            Set
                Me.ucetNetechnickyField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")>  _
    Public Class VykazZiskuAztratVyhlaska503UcetTechnicky

        ''' <summary>
        ''' Holds four ucetTechnickyType values distinguished only by element name, written in the
        ''' order ObdobiMinule, Zakladna, Mezisoucet, Vysledek. Nothing here derives Mezisoucet or
        ''' Vysledek from the others, so callers must supply every value themselves.
        ''' </summary>
        Private obdobiMinuleField As ucetTechnickyType

        Private zakladnaField As ucetTechnickyType

        Private mezisoucetField As ucetTechnickyType

        Private vysledekField As ucetTechnickyType

        '''<remarks/>
        Public Property ObdobiMinule() As ucetTechnickyType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Zakladna() As ucetTechnickyType
            Get
                Return Me.zakladnaField
            End Get
            Set
                Me.zakladnaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Mezisoucet() As ucetTechnickyType
            Get
                Return Me.mezisoucetField
            End Get
            Set
                Me.mezisoucetField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Vysledek() As ucetTechnickyType
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
    End Class

    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:isvs:micr:schemas:VykazZiskuAztratVyhlaska503:v1")>  _
    Public Class VykazZiskuAztratVyhlaska503UcetNetechnicky

        ''' <summary>
        ''' Mirrors the UcetTechnicky layout member for member, with ucetNetechnickyType values.
        ''' Code filling one section can follow the same steps for the other, but values cannot be
        ''' copied across without conversion.
        ''' </summary>
        Private obdobiMinuleField As ucetNetechnickyType

        Private zakladnaField As ucetNetechnickyType

        Private mezisoucetField As ucetNetechnickyType

        Private vysledekField As ucetNetechnickyType

        '''<remarks/>
        Public Property ObdobiMinule() As ucetNetechnickyType
            Get
                Return Me.obdobiMinuleField
            End Get
            Set
                Me.obdobiMinuleField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Zakladna() As ucetNetechnickyType
            Get
                Return Me.zakladnaField
            End Get
            Set
                Me.zakladnaField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Mezisoucet() As ucetNetechnickyType
            Get
                Return Me.mezisoucetField
            End Get
            Set
                Me.mezisoucetField = value
            End Set
        End Property

        '''<remarks/>
        Public Property Vysledek() As ucetNetechnickyType
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
    End Class

End Namespace

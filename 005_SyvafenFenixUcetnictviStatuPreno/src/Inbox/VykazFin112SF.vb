Namespace Inbox
    ''' <summary>
    ''' Root of the Fin 1-12 SF report, carried as MessageBodyType.Item under the VykazFin112SF
    ''' element. There is no constructor, so the header and every section start as Nothing and are
    ''' omitted until assigned.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
    Public Class VykazFin112SF
        
        ''' <summary>
        ''' Backing field for VykazHlavicka. The XmlSerializer never touches the private fields; it
        ''' reads and writes the public properties, which pass straight through to them.
        ''' </summary>
        Private vykazHlavickaField As VykazHlavickaType
        
        ''' <summary>
        ''' Each budget section has its own row class, so each array field accepts only rows of its
        ''' section's class.
        ''' </summary>
        Private prijmyRozpoctoveField() As VykazFin112SFVykazRadek
        
        Private vydajeRozpoctoveField() As VykazFin112SFVykazRadek1
        
        Private rekapitulacePrijmyVydajeField() As VykazFin112SFVykazRadek2
        
        ''' <summary>
        ''' Unlike its neighbours this field holds one object rather than an array, matching the
        ''' single UctyBankovniStavyAObraty element.
        ''' </summary>
        Private uctyBankovniStavyAObratyField As VykazFin112SFUctyBankovniStavyAObraty
        
        Private transferyPujckyPoskytnuteField() As TransferyPujckyPoskytnuteTypeVykazRadek
        
        ''' <summary>
        ''' The XmlSerializer writes public properties in declaration order, so the header comes
        ''' first and the sections follow in the order below. Moving a property reorders the XML
        ''' elements, and the output can then stop matching the schema's sequence.
        ''' </summary>
        Public Property VykazHlavicka() As VykazHlavickaType
            Get
                Return Me.vykazHlavickaField
            End Get
            Set
                Me.vykazHlavickaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Written as a PrijmyRozpoctove wrapper with one VykazRadek child per entry. A Nothing
        ''' array omits the wrapper and an empty array writes an empty wrapper. Because IsNullable
        ''' is False, Nothing entries get no VykazRadek element.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=False)>  _
        Public Property PrijmyRozpoctove() As VykazFin112SFVykazRadek()
            Get
                ' Returns the stored array itself, so a caller that changes an entry or sets one
                ' to Nothing changes what this report will serialize.
                Return Me.prijmyRozpoctoveField
            End Get
            Set
                ' The setter makes no check or copy, so the caller and this object share the same
                ' array. On deserialization the serializer assigns an array it has built here, and
                ' the property stays Nothing when the wrapper element is absent.
                Me.prijmyRozpoctoveField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Rows are VykazFin112SFVykazRadek1, a separate class from the PrijmyRozpoctove rows even
        ''' though the fields match, so an array of one cannot be assigned to the other.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=False)>  _
        Public Property VydajeRozpoctove() As VykazFin112SFVykazRadek1()
            Get
                Return Me.vydajeRozpoctoveField
            End Get
            Set
                Me.vydajeRozpoctoveField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Row elements are named VykazRadek in every section, so on reading only the enclosing
        ''' wrapper, here RekapitulacePrijmyVydaje, decides which row class an element becomes.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=False)>  _
        Public Property RekapitulacePrijmyVydaje() As VykazFin112SFVykazRadek2()
            Get
                Return Me.rekapitulacePrijmyVydajeField
            End Get
            Set
                Me.rekapitulacePrijmyVydajeField = value
            End Set
        End Property
        
        ''' <summary>
        ''' A single element rather than an array, so this section has no VykazRadek wrapper.
        ''' </summary>
        Public Property UctyBankovniStavyAObraty() As VykazFin112SFUctyBankovniStavyAObraty
            Get
                Return Me.uctyBankovniStavyAObratyField
            End Get
            Set
                Me.uctyBankovniStavyAObratyField = value
            End Set
        End Property
        
        ''' <summary>
        ''' Last element written. As with the other arrays, a Nothing value omits the
        ''' TransferyPujckyPoskytnute wrapper entirely.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=False)>  _
        Public Property TransferyPujckyPoskytnute() As TransferyPujckyPoskytnuteTypeVykazRadek()
            Get
                Return Me.transferyPujckyPoskytnuteField
            End Get
            Set
                Me.transferyPujckyPoskytnuteField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Row with four classification members followed by three FinancniCastkaType amounts. Without a
    ''' constructor, any member left as Nothing is omitted from the XML.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
    Public Class VykazFin112SFVykazRadek
        
        ''' <summary>
        ''' The order of the properties below, not of these fields, sets the element order:
        ''' Paragraf, Polozka, Nastroj, JednotkaProstorova, then the three amounts.
        ''' </summary>
        Private paragrafField As ParagrafRozpoctovaSkladbaType
        
        Private polozkaField As PolozkaRozpoctovaSkladbaType
        
        Private nastrojField As FinancovaniNastrojType
        
        Private jednotkaProstorovaField As FinancovaniZdrojType
        
        ''' <summary>
        ''' All three amounts share FinancniCastkaType, so any formatting or precision rule of that
        ''' type applies equally to RozpocetSchvaleny, RozpocetPoZmenach and Vysledek.
        ''' </summary>
        Private rozpocetSchvalenyField As FinancniCastkaType
        
        Private rozpocetPoZmenachField As FinancniCastkaType
        
        Private vysledekField As FinancniCastkaType
        
        ''' <summary>
        ''' The setters accept any value, Nothing included, and nothing checks that a row has its
        ''' classification members set. A row holding only amounts therefore serializes as a
        ''' VykazRadek element containing just those amounts.
        ''' </summary>
        Public Property Paragraf() As ParagrafRozpoctovaSkladbaType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property
        
        Public Property Polozka() As PolozkaRozpoctovaSkladbaType
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
        
        Public Property Nastroj() As FinancovaniNastrojType
            Get
                Return Me.nastrojField
            End Get
            Set
                Me.nastrojField = value
            End Set
        End Property
        
        Public Property JednotkaProstorova() As FinancovaniZdrojType
            Get
                Return Me.jednotkaProstorovaField
            End Get
            Set
                Me.jednotkaProstorovaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' First of the three amounts. Each is written only when set, so a RozpocetSchvaleny value
        ''' can appear without the other two.
        ''' </summary>
        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        Public Property RozpocetPoZmenach() As FinancniCastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        ''' <summary>
        ''' When a row read back from XML has no Vysledek element, this property is left Nothing, so
        ''' code that sums results must handle that case.
        ''' </summary>
        Public Property Vysledek() As FinancniCastkaType
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
    ''' <summary>
    ''' Same members in the same order as VykazFin112SFVykazRadek, but kept as its own class, so a
    ''' change to one is not carried over to the other.
    ''' </summary>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True, Namespace:="urn:cz:isvs:micr:schemas:Fin_1_12_SF:v1")>  _
    Public Class VykazFin112SFVykazRadek1
        
        ''' <summary>
        ''' The order matches VykazFin112SFVykazRadek. Because element order follows property
        ''' declaration order, reordering the properties in only one of the two classes would give
        ''' PrijmyRozpoctove and VydajeRozpoctove rows different layouts.
        ''' </summary>
        Private paragrafField As ParagrafRozpoctovaSkladbaType
        
        Private polozkaField As PolozkaRozpoctovaSkladbaType
        
        Private nastrojField As FinancovaniNastrojType
        
        Private jednotkaProstorovaField As FinancovaniZdrojType
        
        Private rozpocetSchvalenyField As FinancniCastkaType
        
        Private rozpocetPoZmenachField As FinancniCastkaType
        
        Private vysledekField As FinancniCastkaType
        
        ''' <summary>
        ''' This works like VykazFin112SFVykazRadek.Paragraf: the getter returns the stored
        ''' reference and the setter replaces it without validation.
        ''' </summary>
        Public Property Paragraf() As ParagrafRozpoctovaSkladbaType
            Get
                Return Me.paragrafField
            End Get
            Set
                Me.paragrafField = value
            End Set
        End Property
        
        Public Property Polozka() As PolozkaRozpoctovaSkladbaType
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property
        
        Public Property Nastroj() As FinancovaniNastrojType
            Get
                Return Me.nastrojField
            End Get
            Set
                Me.nastrojField = value
            End Set
        End Property
        
        Public Property JednotkaProstorova() As FinancovaniZdrojType
            Get
                Return Me.jednotkaProstorovaField
            End Get
            Set
                Me.jednotkaProstorovaField = value
            End Set
        End Property
        
        ''' <summary>
        ''' To copy a row from PrijmyRozpoctove into VydajeRozpoctove, code must create a new
        ''' VykazFin112SFVykazRadek1 and assign all seven properties one by one, because the two
        ''' classes share no type other than Object.
        ''' </summary>
        Public Property RozpocetSchvaleny() As FinancniCastkaType
            Get
                Return Me.rozpocetSchvalenyField
            End Get
            Set
                Me.rozpocetSchvalenyField = value
            End Set
        End Property
        
        Public Property RozpocetPoZmenach() As FinancniCastkaType
            Get
                Return Me.rozpocetPoZmenachField
            End Get
            Set
                Me.rozpocetPoZmenachField = value
            End Set
        End Property
        
        ''' <summary>
        ''' As the last member, Vysledek is the final child written inside each VydajeRozpoctove
        ''' VykazRadek element.
        ''' </summary>
        Public Property Vysledek() As FinancniCastkaType
            Get
                Return Me.vysledekField
            End Get
            Set
                Me.vysledekField = value
            End Set
        End Property
    End Class
    
End Namespace

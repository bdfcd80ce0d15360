' Maps the Fin 2-04 U report onto XML for XmlSerializer. An instance travels as the Item of a
' MessageBodyType and is selected there by the VykazFin204U element in the Fin_2_04_U namespace.
' After the shared VykazHlavickaType header come thirteen parts: ten arrays of VykazRadek rows,
' each with its own row class, and three single-object blocks. Nothing is computed or checked,
' parts left Nothing are omitted from the XML, and elements are written in the order the
' properties are declared.
Namespace vMon
'''<remarks/>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
 System.Diagnostics.DebuggerStepThroughAttribute(),  _
 System.ComponentModel.DesignerCategoryAttribute("code"),  _
 System.SerializableAttribute(),  _
 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_04_U:v1")>  _
Partial Public Class VykazFin204U
    
    Private vykazHlavickaField As VykazHlavickaType
    
    Private prijmyRozpoctoveField() As VykazFin204UVykazRadek
    
    Private vydajeRozpoctoveField() As VykazFin204UVykazRadek1
    
    Private rekapitulacePrijmyVydajeField() As VykazFin204UVykazRadek2
    
    ''' <summary>
    ''' Here the bank-account part is an array of rows, whereas in Fin 1-12 SF the same element
    ''' holds a single row object. Code that moves data between the two reports has to convert
    ''' between the two shapes.
    ''' </summary>
    Private uctyBankovniStavyAObratyField() As VykazFin204UVykazRadek3
    
    Private uctyBankovniFondyOSSField As VykazFin204UUctyBankovniFondyOSS
    
    Private jednotkyZaznamoveVybraneField As VykazFin204UJednotkyZaznamoveVybrane
    
    Private ukazateleZavazneStatniRozpocetField As VykazFin204UUkazateleZavazneStatniRozpocet
    
    Private vydajeFinancovaniProgramuField() As VykazFin204UVykazRadek4
    
    ''' <summary>
    ''' Uses TransferyPujckyPoskytnuteTypeVykazRadek, not the suffixed class used by the Fin 1-12 SF
    ''' report. The two classes are distinct types, so rows cannot be assigned across reports
    ''' without copying their members.
    ''' </summary>
    Private transferyPujckyPoskytnuteField() As TransferyPujckyPoskytnuteTypeVykazRadek
    
    Private uctyBankovniOSSStavyAObratyField() As VykazFin204UVykazRadek5
    
    Private prijmyRozpocetEUField() As VykazFin204UVykazRadek6
    
    Private vydajeRozpocetEUField() As VykazFin204UVykazRadek7
    
    Private zdrojeRezervniFondOSSField() As VykazFin204UVykazRadek8
    
    '''<remarks/>
    Public Property VykazHlavicka() As VykazHlavickaType
        Get
            Return Me.vykazHlavickaField
        End Get
        Set
            Me.vykazHlavickaField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
    Public Property PrijmyRozpoctove() As VykazFin204UVykazRadek()
        Get
            ' Returns the array by reference. The serializer writes whatever elements the array
            ' holds when it runs, skipping Nothing entries because IsNullable is False.
            Return Me.prijmyRozpoctoveField
        End Get
        Set
            ' A Nothing array drops the PrijmyRozpoctove wrapper from the output entirely, while
            ' an empty array writes the wrapper with no VykazRadek children.
            Me.prijmyRozpoctoveField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
    Public Property VydajeRozpoctove() As VykazFin204UVykazRadek1()
        Get
            Return Me.vydajeRozpoctoveField
        End Get
        Set
            Me.vydajeRozpoctoveField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
    Public Property RekapitulacePrijmyVydaje() As VykazFin204UVykazRadek2()
        Get
            Return Me.rekapitulacePrijmyVydajeField
        End Get
        Set
            Me.rekapitulacePrijmyVydajeField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
    Public Property UctyBankovniStavyAObraty() As VykazFin204UVykazRadek3()
        Get
            Return Me.uctyBankovniStavyAObratyField
        End Get
        Set
            Me.uctyBankovniStavyAObratyField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property UctyBankovniFondyOSS() As VykazFin204UUctyBankovniFondyOSS
        Get
            Return Me.uctyBankovniFondyOSSField
        End Get
        Set
            Me.uctyBankovniFondyOSSField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property JednotkyZaznamoveVybrane() As VykazFin204UJednotkyZaznamoveVybrane
        Get
            Return Me.jednotkyZaznamoveVybraneField
        End Get
        Set
            Me.jednotkyZaznamoveVybraneField = value
        End Set
    End Property
    
    '''<remarks/>
    Public Property UkazateleZavazneStatniRozpocet() As VykazFin204UUkazateleZavazneStatniRozpocet
        Get
            Return Me.ukazateleZavazneStatniRozpocetField
        End Get
        Set
            Me.ukazateleZavazneStatniRozpocetField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
    Public Property VydajeFinancovaniProgramu() As VykazFin204UVykazRadek4()
        Get
            Return Me.vydajeFinancovaniProgramuField
        End Get
        Set
            Me.vydajeFinancovaniProgramuField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
    Public Property TransferyPujckyPoskytnute() As TransferyPujckyPoskytnuteTypeVykazRadek()
        Get
            Return Me.transferyPujckyPoskytnuteField
        End Get
        Set
            Me.transferyPujckyPoskytnuteField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
    Public Property UctyBankovniOSSStavyAObraty() As VykazFin204UVykazRadek5()
        Get
            Return Me.uctyBankovniOSSStavyAObratyField
        End Get
        Set
            Me.uctyBankovniOSSStavyAObratyField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
    Public Property PrijmyRozpocetEU() As VykazFin204UVykazRadek6()
        Get
            Return Me.prijmyRozpocetEUField
        End Get
        Set
            Me.prijmyRozpocetEUField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
    Public Property VydajeRozpocetEU() As VykazFin204UVykazRadek7()
        Get
            Return Me.vydajeRozpocetEUField
        End Get
        Set
            Me.vydajeRozpocetEUField = value
        End Set
    End Property
    
    '''<remarks/>
    <System.Xml.Serialization.XmlArrayItemAttribute("VykazRadek", IsNullable:=false)>  _
    Public Property ZdrojeRezervniFondOSS() As VykazFin204UVykazRadek8()
        Get
            Return Me.zdrojeRezervniFondOSSField
        End Get
        Set
            ' This property is declared last, so its wrapper is the final element of the report.
            Me.zdrojeRezervniFondOSSField = value
        End Set
    End Property
End Class
End Namespace

' Holds a record made of an identifier, a description and a state, paired Leva and Prava
' descriptions, IC values, names and amounts, and a difference amount, all as plain data for
' XmlSerializer. It also declares several empty subclasses of TextType that differ only in the XML
' type name and namespace they carry. VazbaKontrolniType keeps twelve private fields, each exposed
' by a public read-write property with no checks, conversion or side effects. The serializer fills
' the fields through the setters when reading XML and reads them through the getters when writing
' it. No member computes anything, so callers must set every value themselves, CastkaRozdil
' included.
Imports System
Imports System.Xml.Serialization

Namespace vMon
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://mfcr.cz/iissp/messaging/vmonitor/v1.0")>  _
    Partial Public Class VazbaKontrolniType
        
        ''' <summary>
        ''' Backing field for KRKId. It has no initializer, so it keeps its type's default until the
        ''' setter runs.
        ''' </summary>
        Private kRKIdField As IdentifikatorType
        
        ''' <summary>
        ''' Backing field for KontrolaPopis. This class applies no length or content rule to the
        ''' text.
        ''' </summary>
        Private kontrolaPopisField As TextType
        
        ''' <summary>
        ''' The Leva and Prava descriptions are separate fields, and the class keeps no link between
        ''' them, so either can be set without the other.
        ''' </summary>
        Private levaStranaPopisField As TextType
        
        Private pravaStranaPopisField As TextType
        
        ''' <summary>
        ''' Backing field for KontrolaStav. The state is never changed by this class when the
        ''' amounts or parties change.
        ''' </summary>
        Private kontrolaStavField As StavKRKType
        
        ''' <summary>
        ''' Backing field for LevaStranaIC. No format check is made here, and the value need not
        ''' differ from PravaStranaIC.
        ''' </summary>
        Private levaStranaICField As SubjektICOType
        
        ''' <summary>
        ''' Backing field for LevaStranaNazev. It is kept apart from LevaStranaIC, and nothing
        ''' checks that the two describe the same party.
        ''' </summary>
        Private levaStranaNazevField As TextType
        
        ''' <summary>
        ''' Backing field for LevaStranaCastka. It is read and written only through its property,
        ''' and no other member uses it.
        ''' </summary>
        Private levaStranaCastkaField As FinancniCastkaType
        
        ''' <summary>
        ''' Backing field for PravaStranaIC. Like LevaStranaIC, it is stored as given.
        ''' </summary>
        Private pravaStranaICField As SubjektICOType
        
        Private pravaStranaNazevField As TextType
        
        ''' <summary>
        ''' Backing field for PravaStranaCastka. It is not compared with LevaStranaCastka anywhere
        ''' in this class.
        ''' </summary>
        Private pravaStranaCastkaField As FinancniCastkaType
        
        ''' <summary>
        ''' The difference amount is stored on its own. Assigning LevaStranaCastka 100 and
        ''' PravaStranaCastka 80 leaves CastkaRozdil at whatever was last assigned, not 20, because
        ''' nothing derives it from the two amounts.
        ''' </summary>
        Private castkaRozdilField As FinancniCastkaType
        
        '''<remarks/>
        Public Property KRKId() As IdentifikatorType
            Get
                ' Returns the stored field directly. Reading has no side effects, so XmlSerializer
                ' can call it freely while writing.
                Return Me.kRKIdField
            End Get
            Set
                ' Stores the incoming value without validation, so Nothing is accepted when the
                ' type allows it. XmlSerializer calls this setter when it reads the matching
                ' element.
                Me.kRKIdField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KontrolaPopis() As TextType
            Get
                Return Me.kontrolaPopisField
            End Get
            Set
                ' Replaces the previous description outright; nothing keeps the earlier value.
                Me.kontrolaPopisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LevaStranaPopis() As TextType
            Get
                Return Me.levaStranaPopisField
            End Get
            Set
                Me.levaStranaPopisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PravaStranaPopis() As TextType
            Get
                Return Me.pravaStranaPopisField
            End Get
            Set
                Me.pravaStranaPopisField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property KontrolaStav() As StavKRKType
            Get
                ' The state is returned exactly as last set, with no recalculation from the other
                ' fields.
                Return Me.kontrolaStavField
            End Get
            Set
                Me.kontrolaStavField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LevaStranaIC() As SubjektICOType
            Get
                Return Me.levaStranaICField
            End Get
            Set
                ' The setters for the Leva fields are independent. Changing LevaStranaIC does not
                ' clear or update LevaStranaNazev or LevaStranaCastka.
                Me.levaStranaICField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LevaStranaNazev() As TextType
            Get
                Return Me.levaStranaNazevField
            End Get
            Set
                Me.levaStranaNazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property LevaStranaCastka() As FinancniCastkaType
            Get
                Return Me.levaStranaCastkaField
            End Get
            Set
                ' Assigning a new amount here leaves CastkaRozdil unchanged.
                Me.levaStranaCastkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PravaStranaIC() As SubjektICOType
            Get
                Return Me.pravaStranaICField
            End Get
            Set
                ' Writes only PravaStranaIC. The matching name and amount stay as they were.
                Me.pravaStranaICField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PravaStranaNazev() As TextType
            Get
                Return Me.pravaStranaNazevField
            End Get
            Set
                Me.pravaStranaNazevField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property PravaStranaCastka() As FinancniCastkaType
            Get
                Return Me.pravaStranaCastkaField
            End Get
            Set
                ' Like its Leva counterpart, this setter does not touch CastkaRozdil or
                ' KontrolaStav.
                Me.pravaStranaCastkaField = value
            End Set
        End Property
        
        '''<remarks/>
        Public Property CastkaRozdil() As FinancniCastkaType
            Get
                ' Returns the stored difference, which may disagree with the two side amounts,
                ' since the class never compares them.
                Return Me.castkaRozdilField
            End Get
            Set
                ' Without ordering attributes, XmlSerializer usually emits the elements in the
                ' order the properties are declared. Moving this or any other property can
                ' therefore change the XML output.
                Me.castkaRozdilField = value
            End Set
        End Property
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="nazevType", [Namespace]:="urn:cz:isvs:micr:schemas:Fin_SPO_RIS:v1")>  _
    Partial Public Class nazevType7
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="popisType", [Namespace]:="urn:cz:isvs:micr:schemas:CUS0002:v1")>  _
    Partial Public Class popisType1
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="nazevType", [Namespace]:="urn:cz:isvs:micr:schemas:CUS0002:v1")>  _
    Partial Public Class nazevType6
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="nazevType", [Namespace]:="urn:cz:isvs:micr:schemas:Fin_2_12_m:v1")>  _
    Partial Public Class nazevType5
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SubjektPravniFormaNazevType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(CinnostEkonomickaNACENazevType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(DokladDruhType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BankaPobockaNazevType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(SmlouvaNazevType)),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(BankaNazevType)),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1")>  _
    Partial Public Class _NazevType
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast12:v1")>  _
    Partial Public Class IdentifikacniCisloType12
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="nazevType", [Namespace]:="urn:cz:isvs:micr:schemas:Fin_SPO:v1")>  _
    Partial Public Class nazevType4
        Inherits TextType
    End Class
    
    '''<remarks/>
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(TypeName:="IdentifikacniCisloType", [Namespace]:="urn:cz:isvs:micr:schemas:PAP:Cast11:v1")>  _
    Partial Public Class IdentifikacniCisloType11
        Inherits TextType
    End Class
End Namespace

' Pairs a PriznakType flag with a ZpracovaniHlaseniType result, both written as child elements in
' the Risre namespace.
Namespace Inbox
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class RezervaceZmenaOdpovedType
        
        Private rezervaceAktualizovanaPriznakField As PriznakType
        
        ''' <summary>
        ''' Starts as Nothing even though ZpracovaniHlaseniType's constructor prefills its own
        ''' contents. Assign a New instance before adding Polozka entries, otherwise the element is
        ''' omitted.
        ''' </summary>
        Private zpracovaniVysledekField As ZpracovaniHlaseniType
        
        Public Property RezervaceAktualizovanaPriznak() As PriznakType
            Get
                Return Me.rezervaceAktualizovanaPriznakField
            End Get
            Set
                Me.rezervaceAktualizovanaPriznakField = value
            End Set
        End Property
        
        Public Property ZpracovaniVysledek() As ZpracovaniHlaseniType
            Get
                Return Me.zpracovaniVysledekField
            End Get
            Set
                Me.zpracovaniVysledekField = value
            End Set
        End Property
    End Class
    
End Namespace

' Holds a processing result as one TypMaximum value plus a repeatable list of Polozka entries,
' each entry carrying its own Typ, ID and Text. ZpracovaniHlaseniType is reached through
' RezervaceZmenaOdpovedType.ZpracovaniVysledek.
Namespace Inbox
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
     System.SerializableAttribute(),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
    Public Class ZpracovaniHlaseniType
        
        Private typMaximumField As ZpracovaniVysledekTypType
        
        Private polozkaField() As ZpracovaniHlaseniTypePolozka
        
        Public Property TypMaximum() As ZpracovaniVysledekTypType
            Get
                Return Me.typMaximumField
            End Get
            Set
                Me.typMaximumField = value
            End Set
        End Property
        
        ''' <summary>
        ''' The array is unwrapped: each item becomes a sibling Polozka element with no container,
        ''' so an empty array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Polozka")>  _
        Public Property Polozka() As ZpracovaniHlaseniTypePolozka()
            Get
                Return Me.polozkaField
            End Get
            Set
                Me.polozkaField = value
            End Set
        End Property

		Public Sub New()
			' A zero-length array, so Polozka is not Nothing on a freshly constructed instance and
			' callers can read its Length directly.
			Me.polozkaField = New ZpracovaniHlaseniTypePolozka(-1) {}
			' Because TypMaximum already holds an object, a new instance writes a TypMaximum
			' element even if the caller never sets it.
			Me.typMaximumField = New ZpracovaniVysledekTypType()
		End Sub
	End Class
	
	
	''' <summary>
	''' AnonymousType means this class maps the complex type declared inline inside the schema's
	''' Polozka element, not a named schema type.
	''' </summary>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=true, Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
	Public Class ZpracovaniHlaseniTypePolozka
		
		Private typField As ZpracovaniVysledekTypType
		
		Private iDField As ZpracovaniVysledekIDType
		
		Private textField As ZpracovaniVysledekTextType
		
		Public Property Typ() As ZpracovaniVysledekTypType
			Get
				Return Me.typField
			End Get
			Set
				Me.typField = value
			End Set
		End Property
		
		Public Property ID() As ZpracovaniVysledekIDType
			Get
				Return Me.iDField
			End Get
			Set
				Me.iDField = value
			End Set
		End Property
		
		Public Property Text() As ZpracovaniVysledekTextType
			Get
				Return Me.textField
			End Get
			Set
				Me.textField = value
			End Set
		End Property
	End Class
	
End Namespace

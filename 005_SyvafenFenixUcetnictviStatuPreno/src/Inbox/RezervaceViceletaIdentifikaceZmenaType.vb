' Pairs a Cislo value with a PolozkaCislo value, each written as a child element in the Risre
' namespace. Neither field is initialized, so an unset one stays Nothing and its element is left
' out.
Namespace Inbox
	
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:Risre:v1")>  _
	Public Class RezervaceViceletaIdentifikaceZmenaType
		
		Private cisloField As RezervaceCisloType
		
		Private polozkaCisloField As RezervacePolozkaCisloType
		
		Public Property Cislo() As RezervaceCisloType
			Get
				Return Me.cisloField
			End Get
			Set
				Me.cisloField = value
			End Set
		End Property
		
		Public Property PolozkaCislo() As RezervacePolozkaCisloType
			Get
				Return Me.polozkaCisloField
			End Get
			Set
				Me.polozkaCisloField = value
			End Set
		End Property
	End Class
	
End Namespace

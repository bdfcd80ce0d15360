' Provides a SOAP client for a one-way operation that posts an encrypted message, the
' XML-serializable classes that carry its payload, and the completion arguments for an
' asynchronous call that returns an envelope. The client reads its endpoint from application
' settings. It turns default credentials on automatically only for a localhost endpoint on port
' 1024 or higher, and turns them off again if the URL later moves off such a host, unless a caller
' set them. Payload classes derive from BinarniDataType, whose strings map to XML attributes and
' whose bytes map to base64 element text.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Global.Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis_v2
	
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code")>  _
	Public Class InboxCompletedEventArgs
		Inherits System.ComponentModel.AsyncCompletedEventArgs
		
		''' <summary>
		''' Response values of the finished call, in the order the operation returns them; Envelope
		''' reads the first entry.
		''' </summary>
		Private results() As Object
		
		Friend Sub New(ByVal results() As Object, ByVal exception As System.Exception, ByVal cancelled As Boolean, ByVal userState As Object)
			MyBase.New(exception, cancelled, userState)
            Me.results = results
		End Sub
		
		'''<remarks/>
		Public ReadOnly Property Envelope() As EnvelopeType
			Get
				' Throws when the call failed (wrapping its error) or was cancelled, so the cast
				' below only runs on a completed result.
				Me.RaiseExceptionIfNecessary
				Return CType(Me.results(0),EnvelopeType)
			End Get
		End Property
	End Class
	
	'''<remarks/>
	Public Class ProstredkyPenezniSoupisVykazRadekUcetBankovniCislo
    End Class
End Namespace


Namespace Global.Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis
	
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.4084.0"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Web.Services.WebServiceBindingAttribute(Name:="ENCRYPTED_MESSAGEBinding", [Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1"),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(BinarniDataType))>  _
	Public Class SI_ENCRYPTED_MESSAGEService
		Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
		
        ''' <summary>
        ''' Created on the first async call and reused afterwards, so every call hands the base
        ''' class the same delegate.
        ''' </summary>
        Private ENCRYPTED_MESSAGEOperationCompleted As System.Threading.SendOrPostCallback
		
		''' <summary>
		''' False only while default credentials were turned on automatically for a local endpoint;
		''' the Url setter checks it before turning them off.
		''' </summary>
		Private useDefaultCredentialsSetExplicitly As Boolean
		
		'''<remarks/>
		Public Sub New()
			MyBase.New
			Me.Url = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.My.MySettings.Default.Syvafen_Fenix_UcetnictviStatuPrenosy_Bussines_Csuis_SI_ENCRYPTED_MESSAGEService
			If (Me.IsLocalFileSystemWebService(Me.Url) = true) Then
				Me.UseDefaultCredentials = true
				Me.useDefaultCredentialsSetExplicitly = false
			Else
				Me.useDefaultCredentialsSetExplicitly = true
			End If
		End Sub
		
		Public Shadows Property Url() As String
			Get
				Return MyBase.Url
			End Get
			Set
				If (((Me.IsLocalFileSystemWebService(MyBase.Url) = true)  _
							AndAlso (Me.useDefaultCredentialsSetExplicitly = false))  _
							AndAlso (Me.IsLocalFileSystemWebService(value) = false)) Then
					MyBase.UseDefaultCredentials = false
				End If
				MyBase.Url = value
			End Set
		End Property
		
		Public Shadows Property UseDefaultCredentials() As Boolean
			Get
				Return MyBase.UseDefaultCredentials
			End Get
			Set
				MyBase.UseDefaultCredentials = value
				' Any caller assignment, true or false, marks the choice explicit, so later Url
				' changes leave it alone.
				Me.useDefaultCredentialsSetExplicitly = true
			End Set
        End Property
        Public Event ENCRYPTED_MESSAGECompleted As ENCRYPTED_MESSAGECompletedEventHandler
		
		'''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare, [OneWay]:=True)>  _
        Public Sub ENCRYPTED_MESSAGE(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByVal EncryptedMessage As EncryptedMessageType)
            ' OneWay in the attribute means no response body is read, so there is nothing to
            ' return from Invoke.
            Me.Invoke("ENCRYPTED_MESSAGE", New Object() {EncryptedMessage})
        End Sub

        '''<remarks/>
        Public Overloads Sub ENCRYPTED_MESSAGEAsync(ByVal EncryptedMessage As EncryptedMessageType)
            Me.ENCRYPTED_MESSAGEAsync(EncryptedMessage, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub ENCRYPTED_MESSAGEAsync(ByVal EncryptedMessage As EncryptedMessageType, ByVal userState As Object)
            If (Me.ENCRYPTED_MESSAGEOperationCompleted Is Nothing) Then
                Me.ENCRYPTED_MESSAGEOperationCompleted = AddressOf Me.OnENCRYPTED_MESSAGEOperationCompleted
            End If
            ' The base class sends the request in the background and posts the stored callback
            ' with an InvokeCompletedEventArgs when it ends; userState passes through unchanged.
            Me.InvokeAsync("ENCRYPTED_MESSAGE", New Object() {EncryptedMessage}, Me.ENCRYPTED_MESSAGEOperationCompleted, userState)
        End Sub

        Private Sub OnENCRYPTED_MESSAGEOperationCompleted(ByVal arg As Object)
            If (Not (Me.ENCRYPTED_MESSAGECompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Uses plain AsyncCompletedEventArgs and drops invokeArgs.Results, because a
                ' one-way call has no response values.
                RaiseEvent ENCRYPTED_MESSAGECompleted(Me, New System.ComponentModel.AsyncCompletedEventArgs(invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
		Public Shadows Sub CancelAsync(ByVal userState As Object)
			MyBase.CancelAsync(userState)
		End Sub
		
		Private Function IsLocalFileSystemWebService(ByVal url As String) As Boolean
            If ((url Is Nothing)  _
                        OrElse (url Is String.Empty)) Then
                Return false
            End If
			Dim wsUri As System.Uri = New System.Uri(url)
            If ((wsUri.Port >= 1024)  _
                        AndAlso (String.Compare(wsUri.Host, "localHost", System.StringComparison.OrdinalIgnoreCase) = 0)) Then
                Return true
            End If
            Return false
        End Function
    End Class
	
	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
	Public Class EncryptedMessageType
		Inherits BinarniDataType
		
		''' <summary>
		''' Written as the keyId attribute next to the inherited attributes; the encrypted bytes
		''' themselves go in the inherited Value.
		''' </summary>
		Private keyIdField As String
		
		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property keyId() As String
			Get
				Return Me.keyIdField
			End Get
			Set
				Me.keyIdField = value
			End Set
		End Property
	End Class
End Namespace

Namespace Global.Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis
	
	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:isvs:micr:schemas:CoreComponentTypes:v1"),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(EncryptedMessageType)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(BinarniDataType1)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(VideoType)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(GrafikaType)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(ObrazType)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(ZvukType)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(PrilohaType))>  _
	Public Class BinarniDataType
		
		''' <summary>
		''' Each string field backs a property written as an XML attribute, so a Nothing value
		''' leaves that attribute out. dataFormat and objektID are typed as XML token. The class's
		''' XmlInclude list lets the serializer read and write the listed derived types with an
		''' xsi:type marker.
		''' </summary>
		Private dataFormatField As String
		
		Private souborJmenoField As String
		
		Private encodingField As String
		
		Private characterSetField As String
		
		Private kodMIMEField As String
		
		Private objektIDField As String
		
		''' <summary>
		''' Collects attributes that match no property during deserialization and writes them back
		''' out, so unknown attributes survive a round trip.
		''' </summary>
		Private anyAttrField() As System.Xml.XmlAttribute
		
		''' <summary>
		''' Serialized as base64 element text; the whole payload is held in memory as a single
		''' array.
		''' </summary>
		Private valueField() As Byte
		
		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
		Public Property dataFormat() As String
			Get
				Return Me.dataFormatField
			End Get
			Set
				Me.dataFormatField = value
			End Set
		End Property
		
		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property souborJmeno() As String
			Get
				Return Me.souborJmenoField
			End Get
			Set
				Me.souborJmenoField = value
			End Set
		End Property
		
		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property encoding() As String
			Get
				Return Me.encodingField
			End Get
			Set
				Me.encodingField = value
			End Set
		End Property
		
		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property characterSet() As String
			Get
				Return Me.characterSetField
			End Get
			Set
				Me.characterSetField = value
			End Set
		End Property
		
		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute()>  _
		Public Property kodMIME() As String
			Get
				Return Me.kodMIMEField
			End Get
			Set
				Me.kodMIMEField = value
			End Set
		End Property
		
		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute(DataType:="token")>  _
		Public Property objektID() As String
			Get
				Return Me.objektIDField
			End Get
			Set
				Me.objektIDField = value
			End Set
		End Property
		
		'''<remarks/>
		<System.Xml.Serialization.XmlAnyAttributeAttribute()>  _
		Public Property AnyAttr() As System.Xml.XmlAttribute()
			Get
				Return Me.anyAttrField
			End Get
			Set
				Me.anyAttrField = value
			End Set
		End Property
		
		'''<remarks/>
		<System.Xml.Serialization.XmlTextAttribute(DataType:="base64Binary")>  _
		Public Property Value() As Byte()
			Get
				Return Me.valueField
			End Get
			Set
				Me.valueField = value
			End Set
		End Property
	End Class
	
	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Cus:v1")>  _
	Public Class PrilohaType
		Inherits BinarniDataType
		
		''' <summary>
		''' Written as a namespace-qualified attribute, unlike the inherited attributes, which are
		''' unqualified.
		''' </summary>
		Private popisField As String
		
		'''<remarks/>
		<System.Xml.Serialization.XmlAttributeAttribute(Form:=System.Xml.Schema.XmlSchemaForm.Qualified)>  _
		Public Property popis() As String
			Get
				Return Me.popisField
			End Get
			Set
				Me.popisField = value
			End Set
		End Property
	End Class
End Namespace

Namespace Global.Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.csuis
	
	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.8.4084.0"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute(TypeName:="BinarniDataType", [Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
	Public Class BinarniDataType1
		Inherits BinarniDataType
	End Class
End Namespace

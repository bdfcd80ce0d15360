' Provides a SOAP client for a request-response call that sends an envelope and replaces it with
' the one the service returns, along with the envelope and header classes it serializes. The
' client takes its endpoint from application settings. It handles default credentials by the same
' rule: they are turned on automatically for a localhost port of 1024 or higher and turned off if
' the URL moves elsewhere, unless a caller set them. The synchronous path returns the response
' through its ByRef parameter, and the async path returns it through VMonitorCompleted.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace vMon
	
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.0.30319.18408"),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Web.Services.WebServiceBindingAttribute(Name:="VMONITOR_ENVELOPEBinding", [Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1"),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(CenaType)),  _
	 System.Xml.Serialization.XmlIncludeAttribute(GetType(NumerickaHodnotaType))>  _
	Public Class VMONITOR_ENVELOPEService
		Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
		
        ''' <summary>
        ''' Created on the first VMonitorAsync call and reused for later calls.
        ''' </summary>
        Private VMonitorOperationCompleted As System.Threading.SendOrPostCallback
		
		''' <summary>
		''' False only while credentials were turned on automatically for a local URL, which lets
		''' the Url setter turn them off again.
		''' </summary>
		Private useDefaultCredentialsSetExplicitly As Boolean
		
		'''<remarks/>
		Public Sub New()
			MyBase.New
			Me.Url = Global.Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines.My.MySettings.Default.Syvafen_Fenix_UcetnictviStatuPrenosy_Bussines_vMon_VMONITOR_ENVELOPEService
			' The flag is cleared after the property assignment, because that assignment marks the
			' credentials as explicit.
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
				Me.useDefaultCredentialsSetExplicitly = true
			End Set
        End Property
        Public Event VMonitorCompleted As VMonitorCompletedEventHandler
		
		'''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://sap.com/xi/WebService/soap1.1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Sub VMonitor(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")> ByRef Envelope As EnvelopeType)
            ' Bare style sends Envelope as the body's only element; results(0) holds the
            ' deserialized response envelope.
            Dim results() As Object = Me.Invoke("VMonitor", New Object() {Envelope})
            ' Because Envelope is ByRef, the caller's variable now refers to the response object
            ' instead of the one it passed in.
            Envelope = CType(results(0), EnvelopeType)
        End Sub

        '''<remarks/>
        Public Overloads Sub VMonitorAsync(ByVal Envelope As EnvelopeType)
            Me.VMonitorAsync(Envelope, Nothing)
        End Sub

        '''<remarks/>
        Public Overloads Sub VMonitorAsync(ByVal Envelope As EnvelopeType, ByVal userState As Object)
            If (Me.VMonitorOperationCompleted Is Nothing) Then
                Me.VMonitorOperationCompleted = AddressOf Me.OnVMonitorOperationCompleted
            End If
            ' Here Envelope is ByVal, so the response arrives only in the completed event's
            ' arguments.
            Me.InvokeAsync("VMonitor", New Object() {Envelope}, Me.VMonitorOperationCompleted, userState)
        End Sub

        Private Sub OnVMonitorOperationCompleted(ByVal arg As Object)
            ' Reads the event's backing delegate and does nothing when no handler is attached.
            If (Not (Me.VMonitorCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg, System.Web.Services.Protocols.InvokeCompletedEventArgs)
                ' Passes invokeArgs.Results through so the handler can read the response envelope.
                RaiseEvent VMonitorCompleted(Me, New vMon.VMonitorCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub

        '''<remarks/>
		Public Shadows Sub CancelAsync(ByVal userState As Object)
			MyBase.CancelAsync(userState)
		End Sub
		
		''' <summary>
		''' A URL counts as local when its host is localhost in any case and its port is 1024 or
		''' higher. Nothing gives False, and a malformed URL throws from Uri.
		''' </summary>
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
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
	Public Class EnvelopeType

        '''<remarks/>
        Public Property EnvelopeHeader() As EnvelopeHeaderType

        '''<remarks/>
        Public Property EnvelopeBody() As EnvelopeBodyType

        '''<remarks/>
        Public Property EnvelopeFooter() As EnvelopeFooterType
    End Class

	'''<remarks/>
	<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.34234"),  _
	 System.SerializableAttribute(),  _
	 System.Diagnostics.DebuggerStepThroughAttribute(),  _
	 System.ComponentModel.DesignerCategoryAttribute("code"),  _
	 System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Messaging:v1")>  _
	Public Class EnvelopeHeaderType
		
        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property TransactionId() As MessageIdType = New MessageIdType

        '''<remarks/>
        <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Common:v1")>  _
        Public Property ReferenceTransactionId() As MessageIdType = New MessageIdType
		
        '''<remarks/>
        Public Property DateTimeCreated() As DatumCasType = New DatumCasType

        '''<remarks/>
        Public Property Sender() As SenderSubjectType = New SenderSubjectType

        '''<remarks/>
        Public Property Recipient() As RecipientSubjectType = New RecipientSubjectType
		
        '''<remarks/>
        Public Property Authentication() As AuthenticationType = New AuthenticationType
		
        '''<remarks/>
        Public Property Sequence() As SequenceType = New SequenceType
			
    End Class
End Namespace

' Client for the register's SOAP operation getStatusNespolehlivyPlatce, built on
' SoapHttpClientProtocol. The synchronous method sends the array of DIC values and returns the
' status. It hands back the payer records through a ByRef array. The Async overloads send the same
' request and report the result through the getStatusNespolehlivyPlatceCompleted event. The
' shadowed Url and UseDefaultCredentials properties and useDefaultCredentialsSetExplicitly keep
' default credentials on only for a localhost endpoint on port 1024 or above, unless the caller
' has set them.
Option Strict Off
Option Explicit On

Imports Microsoft.VisualBasic
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace wsCrpDph
    
    <System.CodeDom.Compiler.GeneratedCodeAttribute("System.Web.Services", "4.8.9032.0"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="rozhraniCRPDPHSOAP", [Namespace]:="http://adis.mfcr.cz/rozhraniCRPDPH/")>  _
    Partial Public Class rozhraniCRPDPH
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' Created on the first async call and reused afterwards, so every async request completes
        ''' through OngetStatusNespolehlivyPlatceOperationCompleted.
        ''' </summary>
        Private getStatusNespolehlivyPlatceOperationCompleted As System.Threading.SendOrPostCallback
        
        ''' <summary>
        ''' True once the caller has chosen the credential setting or the constructor found a
        ''' non-local endpoint. While it is False, changing Url can switch default credentials off
        ''' again.
        ''' </summary>
        Private useDefaultCredentialsSetExplicitly As Boolean
        
        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' The endpoint comes from the same application setting that CRPDPHConnector assigns
            ' again before each call.
            Me.Url = My.MySettings.Default.CRPDPH_wsCrpDph_rozhraniCRPDPH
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
                ' Example: moving from a localhost endpoint on port 8080 to a remote host, with
                ' credentials never set by the caller, turns default credentials off. The base
                ' property is written so the flag stays False.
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
                ' Any explicit assignment, whether True or False, stops later Url changes from
                ' altering the credential setting.
                Me.useDefaultCredentialsSetExplicitly = true
            End Set
        End Property
        
        '''<remarks/>
        Public Event getStatusNespolehlivyPlatceCompleted As getStatusNespolehlivyPlatceCompletedEventHandler
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://adis.mfcr.cz/rozhraniCRPDPH/getStatusNespolehlivyPlatce", RequestElementName:="StatusNespolehlivyPlatceRequest", RequestNamespace:="http://adis.mfcr.cz/rozhraniCRPDPH/", ResponseElementName:="StatusNespolehlivyPlatceResponse", ResponseNamespace:="http://adis.mfcr.cz/rozhraniCRPDPH/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function getStatusNespolehlivyPlatce(<System.Xml.Serialization.XmlElementAttribute("dic")> ByVal dic() As String, <System.Xml.Serialization.XmlElementAttribute("statusPlatceDPH")> ByRef statusPlatceDPH() As InformaceOPlatciType) As <System.Xml.Serialization.XmlElementAttribute("status")> StatusType
            ' Only dic is sent. Invoke returns the response parts in order, with the status at
            ' index 0 and the statusPlatceDPH array at index 1.
            Dim results() As Object = Me.Invoke("getStatusNespolehlivyPlatce", New Object() {dic})
            statusPlatceDPH = CType(results(1),InformaceOPlatciType())
            Return CType(results(0),StatusType)
        End Function
        
        '''<remarks/>
        Public Overloads Sub getStatusNespolehlivyPlatceAsync(ByVal dic() As String)
            Me.getStatusNespolehlivyPlatceAsync(dic, Nothing)
        End Sub
        
        '''<remarks/>
        Public Overloads Sub getStatusNespolehlivyPlatceAsync(ByVal dic() As String, ByVal userState As Object)
            If (Me.getStatusNespolehlivyPlatceOperationCompleted Is Nothing) Then
                Me.getStatusNespolehlivyPlatceOperationCompleted = AddressOf Me.OngetStatusNespolehlivyPlatceOperationCompleted
            End If
            ' userState is handed through to the completion event arguments, and the same value
            ' passed to CancelAsync cancels this request.
            Me.InvokeAsync("getStatusNespolehlivyPlatce", New Object() {dic}, Me.getStatusNespolehlivyPlatceOperationCompleted, userState)
        End Sub
        
        Private Sub OngetStatusNespolehlivyPlatceOperationCompleted(ByVal arg As Object)
            ' The event is raised only when a handler is attached, and otherwise the result is
            ' discarded.
            If (Not (Me.getStatusNespolehlivyPlatceCompletedEvent) Is Nothing) Then
                Dim invokeArgs As System.Web.Services.Protocols.InvokeCompletedEventArgs = CType(arg,System.Web.Services.Protocols.InvokeCompletedEventArgs)
                RaiseEvent getStatusNespolehlivyPlatceCompleted(Me, New getStatusNespolehlivyPlatceCompletedEventArgs(invokeArgs.Results, invokeArgs.Error, invokeArgs.Cancelled, invokeArgs.UserState))
            End If
        End Sub
        
        '''<remarks/>
        Public Shadows Sub CancelAsync(ByVal userState As Object)
            MyBase.CancelAsync(userState)
        End Sub
        
        ''' <summary>
        ''' Only localhost, compared case-insensitively, on port 1024 or higher counts as local.
        ''' Port 8080 counts, but the default HTTP port 80 does not. A Nothing URL is not local, and
        ''' a string that is not an absolute URI makes the Uri constructor throw.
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
    
End Namespace

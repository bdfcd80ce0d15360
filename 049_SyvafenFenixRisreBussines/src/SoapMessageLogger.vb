Imports System.IO
Imports System.Web.Services.Protocols
Imports System.Xml
Imports System.Web
Imports System.Runtime.Remoting.Messaging
Imports System.Reflection
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines


''' <summary>
''' Swaps the message stream so each request and response can be read as text. The text goes to
''' HttpContext.Items under ASP.NET or to CallContext elsewhere, and requests can also be written to
''' files.
''' </summary>
Public Class SoapMessageLogger
    Inherits SoapExtension

    'Our stream objects to hold the copy of the soap message
    Dim oldStream As Stream
    Dim newStream As Stream

    ' pubicly available SOAPRequest and SOAPResponse
    Shared m_xmlRequest As XmlDocument
    Shared m_xmlResponse As XmlDocument

    ''' <summary>
    ''' Poslední aktuální SOAP request
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property XmlRequest() As XmlDocument
        Get
            Return m_xmlRequest
        End Get
    End Property
    ''' <summary>
    ''' Poslední aktuální SOAP response
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared ReadOnly Property XmlResponse() As XmlDocument
        Get
            Return m_xmlResponse
        End Get
    End Property

    ''' <summary>
    ''' When overridden in a derived class, allows a SOAP extension to access the SOAP message stream.
    ''' </summary>
    ''' <param name="stream">A Stream object that holds the SOAP message.</param>
    ''' <returns>A Stream object that is used subsequently as the message stream.</returns>
    ''' <remarks></remarks>
    Public Overrides Function ChainStream(stream As Stream) As Stream    'From the SoapExtension base class. Saves the soap messsage stream.
        ' The framework writes the serialized request into the returned MemoryStream and reads the
        ' response from it. oldStream is the real network stream, so every message must be copied
        ' across, or nothing is sent or received.
        oldStream = stream
        newStream = New MemoryStream()
        Return newStream
    End Function
    ''' <summary>
    ''' When overridden in a derived class, allows a SOAP extension to initialize data 
    ''' specific to a class implementing a Web service.
    ''' </summary>
    ''' <param name="serviceType">The Type of an XML Web service.</param>
    ''' <returns>Always returns a null reference (Nothing in Visual Basic).</returns>
    ''' <remarks></remarks>
    Public Overrides Function GetInitializer(serviceType As Type) As Object
        Return Nothing
    End Function
    ''' <summary>
    ''' When overridden in a derived class, allows a SOAP extension to initialize data 
    ''' specific to a method on an XML Web service.
    ''' </summary>
    ''' <param name="methodInfo">A LogicalMethodInfo that describes a method on an XML Web services (XML Web service) 
    ''' method.</param>
    ''' <param name="attribute">A SoapExtensionAttribute.</param>
    ''' <returns>Always returns a null reference (Nothing in Visual Basic).</returns>
    ''' <remarks></remarks>
    Public Overrides Function GetInitializer(methodInfo As LogicalMethodInfo, attribute As SoapExtensionAttribute) As Object
        Return Nothing
    End Function

    ''' <summary>
    ''' When overridden in a derived class, allows a SOAP extension to initialize itself 
    ''' using information from the SoapExtension ChainStream.
    ''' </summary>
    ''' <param name="initializer"></param>
    ''' <remarks></remarks>
    Public Overrides Sub Initialize(initializer As Object)
    End Sub

    ' Log SOAPRequest and SOAPResponse XmlDocument objects when BeforeDeserialize 
    ' and AfterSerialize ProcessMessage stage is encountered.
    ''' <summary>
    ''' When overridden in a derived class, allows a SOAP extension to examine or modify 
    ''' a SoapMessage.
    ''' </summary>
    ''' <param name="message">A SoapMessage that represents the SOAP request or response.</param>
    ''' <remarks></remarks>
    Public Overrides Sub ProcessMessage(message As SoapMessage)     'Log message when the ProcessMessage stage is encountered
        ' On the client, the request is complete at AfterSerialize and the response arrives at
        ' BeforeDeserialize. The other stages need nothing.
        Select Case message.Stage
            Case SoapMessageStage.BeforeDeserialize
                LogResponse(message)
                Exit Select
            Case SoapMessageStage.AfterSerialize
                'Log Request
                LogRequest(message)

                Exit Select
            Case SoapMessageStage.BeforeSerialize
            Case CType(3, SoapMessageStage)
                Exit Select
            Case Else
                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' Get SOAPEnvelope Info From Stream
    ''' </summary>
    ''' <param name="stream"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function GetSoapEnvelope(stream As Stream) As XmlDocument
        Dim doc As XmlDocument = New XmlDocument()
        stream.Position = 0
        Dim reader As StreamReader = New StreamReader(stream)
        doc.LoadXml(reader.ReadToEnd())
        stream.Position = 0
        Return doc
    End Function

    ''' <summary>
    ''' Copy Stream
    ''' </summary>
    ''' <param name="odkud"></param>
    ''' <param name="kam"></param>
    ''' <remarks></remarks>
    Private Sub CopyStream(odkud As Stream, kam As Stream)
        Dim zPuvodnehoStreamu As TextReader = New StreamReader(odkud)

        Dim prError As StreamWriter = New StreamWriter(kam)
        ' WriteLine adds a line break after the copied body. The reader and writer are not
        ' disposed; disposing them would also close both streams.
        prError.WriteLine(zPuvodnehoStreamu.ReadToEnd())
        prError.Flush()
    End Sub

    ''' <summary>
    ''' Přesune prostou kopii stremu
    ''' </summary>
    ''' <param name="kam"></param>
    ''' <param name="odkud"></param>
    ''' <remarks></remarks>
    Private Sub copy(odkud As Stream, kam As Stream)
        Dim preader As TextReader = New StreamReader(odkud)
        Dim pwriter As StreamWriter = New StreamWriter(kam)
        pwriter.WriteLine(preader.ReadToEnd())
        pwriter.Flush()
    End Sub

    ''' <summary>
    ''' Log SOAPRequest Info
    ''' </summary>
    ''' <param name="message"></param>
    ''' <remarks></remarks>
    Public Sub LogRequest(message As SoapMessage)
        newStream.Position = 0
        Dim sEnvelop As String = ExtractFromStream(newStream)
        ' Rewind after reading; otherwise CopyStream would start at the end of the buffer and send
        ' an empty body.
        newStream.Position = 0
        CopyStream(newStream, oldStream)
        Dim curContext As HttpContext = HttpContext.Current
        If curContext IsNot Nothing Then
            'ASP avoiding threading issues
            curContext.Items("SOAPRequest") = sEnvelop
        Else
            'Other environvments (e.g Windows Forms)
            CallContext.SetData("SOAPRequest", sEnvelop)
        End If


        If Nastaveni.Lokalni.SaveSoapMessage Then
            Dim odesilano = Now

            ' Vytvoření název souboru pro zaznamenání vygenerovaního XML
            Dim xmlFileName As String = "Soap_" & Format(odesilano, "yyyyMMdd_HHmmss") & "_" & Guid.NewGuid().ToString("N")

            Dim xmlFileNameWithPath As String = Nastaveni.Lokalni.SoapMessagePath & "\" & xmlFileName & ".xml"
            Dim infFileNameWithPath As String = Nastaveni.Lokalni.SoapMessagePath & "\" & xmlFileName & ".txt"

            ' Uložení vygenerovaního XML
            Using swWriter As New System.IO.StreamWriter(xmlFileNameWithPath, False)
                swWriter.Write(sEnvelop)
            End Using

            ' The .txt file records the logged-in responsible person's name, phone and e-mail next
            ' to the method, SOAP version and target URL.
            Using swwInfo As New System.IO.StreamWriter(infFileNameWithPath, False)
                swwInfo.WriteLine("SOAP zpráva     : " & xmlFileName & ".xml")
                swwInfo.WriteLine("Odesíláno RISRE : " & odesilano)
                swwInfo.WriteLine("Zodpovědná osoba: " & PrihlasenaOsobaUSP.ZodpovednaOsoba.NazevSlozeny())
                swwInfo.WriteLine("Telefon ZO      : " & PrihlasenaOsobaUSP.ZodpovednaOsoba.Telefon)
                swwInfo.WriteLine("E-mail ZO       : " & PrihlasenaOsobaUSP.ZodpovednaOsoba.Email)
                swwInfo.WriteLine("Metoda          : " & message.MethodInfo.Name)
                swwInfo.WriteLine("SOAP Version    : " & message.SoapVersion.ToString())
                swwInfo.WriteLine("URL             : " & message.Url)
            End Using

        End If

    End Sub
    ''' <summary>
    ''' Log SOAPResponse Info
    ''' </summary>
    ''' <param name="message"></param>
    ''' <remarks></remarks>
    Public Sub LogResponse(message As SoapMessage)
        ' The response is copied from the wire into the buffer. It is then rewound once to read it
        ' for logging, and again so the deserializer starts at the first byte.
        CopyStream(oldStream, newStream)
        newStream.Position = 0
        Dim sEnvelop As String = ExtractFromStream(newStream)
        Dim curContext As HttpContext = HttpContext.Current
        If curContext IsNot Nothing Then
            'ASP avoiding threading issues
            curContext.Items("SOAPResponse") = sEnvelop
        Else
            'Other environvments (e.g Windows Forms)
            CallContext.SetData("SOAPResponse", sEnvelop)
        End If
        newStream.Position = 0
    End Sub

    ''' <summary>
    ''' Extract the SOAPEnvelope from Stream
    ''' </summary>
    ''' <param name="target"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function ExtractFromStream(target As IO.Stream) As String
        ExtractFromStream = ""
        If Not target Is Nothing Then
            ExtractFromStream = New StreamReader(target).ReadToEnd
        End If
    End Function

End Class

''' <summary>
''' Placed on a proxy method, it routes that method's SOAP calls through SoapMessageLogger. Priority
''' orders it among other extensions and defaults to 0.
''' </summary>
<AttributeUsage(AttributeTargets.Method)>
Public Class ClientSoapLoggerAttribute
    Inherits SoapExtensionAttribute

    Private m_Priority As Integer = 0

    Public Overrides ReadOnly Property ExtensionType() As Type
        Get
            Return GetType(SoapMessageLogger)
        End Get
    End Property

    Public Overrides Property Priority() As Integer
        Get
            Return m_Priority
        End Get
        Set(ByVal value As Integer)
            m_Priority = value
        End Set
    End Property

End Class

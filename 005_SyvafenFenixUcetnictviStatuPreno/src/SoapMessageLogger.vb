Imports System.IO
Imports System.Xml
Imports System.Web.Services.Protocols
Imports System.Web

''' <summary>
''' SOAP rozšíření pro audit SOAP zpráv (včetně obsahu)
''' </summary>
Public Class SoapMessageLogger
    Inherits SoapExtension

    ' Zde je uložena zpráva
    Private oldStream As Stream
    Private newStream As Stream

    'Monitorování zpráv
    Private Shared m_xmlRequest As XmlDocument
    Private Shared m_xmlResponse As XmlDocument

    Public Shared ReadOnly Property XmlRequest() As XmlDocument
        Get
            Return m_xmlRequest
        End Get
    End Property

    Public Shared ReadOnly Property XmlResponse() As XmlDocument
        Get
            Return m_xmlResponse
        End Get
    End Property

    ' Následující funkce zaručí přesměrování každého SOAP požadavku a odpovědi
    ' na zaznamenávací proces.
    Public Overrides Function ChainStream(ByVal stream As Stream) As Stream
        ' Outgoing data is written, and incoming data read, through the returned MemoryStream. The
        ' wire stream is kept in oldStream, and ProcessMessage must copy between the two or
        ' nothing reaches the wire or the deserializer.
        oldStream = stream
        newStream = New MemoryStream()
        Return newStream
    End Function

    Public Overloads Overrides Function GetInitializer(ByVal serviceType As Type) As Object
        Return Nothing
    End Function

    Public Overloads Overrides Function GetInitializer(ByVal methodInfo As LogicalMethodInfo, ByVal attribute As SoapExtensionAttribute) As Object
        Return Nothing
    End Function

    Public Overrides Sub Initialize(ByVal initializer As Object)
    End Sub

    Public Overrides Sub ProcessMessage(ByVal message As SoapMessage)
        ' On the client, AfterSerialize holds the finished request and BeforeDeserialize holds the
        ' received response. The other stages are left untouched.
        Select Case message.Stage
            Case SoapMessageStage.BeforeDeserialize
                LogResponse(message)

                Exit Sub

            Case SoapMessageStage.AfterSerialize
                LogRequest(message)

                Exit Sub

            Case SoapMessageStage.BeforeSerialize

            Case SoapMessageStage.AfterDeserialize

        End Select
    End Sub

    Private Function GetSoapEnvelope(ByVal stream As Stream) As XmlDocument
        Dim envelope As New XmlDocument()

        ' The stream is rewound before and after reading, so the caller can read it again from the
        ' start.
        stream.Position = 0
        Dim reader As New StreamReader(stream)
        envelope.LoadXml(reader.ReadToEnd())
        stream.Position = 0

        Return envelope
    End Function

    ' Zkopíruje obsah jednoho proudu do druhého.
    Private Sub CopyStream(ByVal odkud As Stream, ByVal kam As Stream)
        ' The reader and writer are not disposed, because disposing them would close the
        ' underlying streams that are still in use. WriteLine adds a line break after the content.
        Dim reader As TextReader = New StreamReader(odkud)
        Dim writer As StreamWriter = New StreamWriter(kam)
        writer.WriteLine(reader.ReadToEnd())

        writer.Flush()
    End Sub

    Private Sub copy(ByVal odkud As Stream, ByVal kam As Stream)
        Dim reader As TextReader = New StreamReader(odkud)
        Dim writer As StreamWriter = New StreamWriter(kam)
        writer.WriteLine(reader.ReadToEnd())

        writer.Flush()
    End Sub

    Public Sub LogRequest(ByVal message As SoapMessage)
        ' Uložení SOAP zprávy do proměnné

        ' Návrat na začátek proudu
        newStream.Position = 0

        Dim soapMsg = ExtractFromStream(newStream)
        ' ExtractFromStream read to the end, so the stream is rewound again before copying to the
        ' wire.
        newStream.Position = 0

        ' Kopírovat na oldStream
        CopyStream(newStream, oldStream)

        Dim Embedded As HttpContext

        ' Získat aktuální HTTP kontext, pokud je to možné
        Embedded = HttpContext.Current

        ' HttpContext.Current is Nothing outside an ASP.NET request, so CallContext is used
        ' instead. Readers must look under the same key "SOAPRequest".
        If Not Embedded Is Nothing Then
            ' Vložit do současného kontextu
            Embedded.Items("SOAPRequest") = soapMsg
        Else
            ' Uchovat v datech kontextu volání
            System.Runtime.Remoting.Messaging.CallContext.SetData("SOAPRequest", soapMsg)
        End If

        ' Names carry the time to the second and a unique suffix, so a second request within
        ' the same second gets files of its own.
        If Nastaveni.Lokalni.SaveSoapMessage Then
            Dim datum As DateTime = Now
            Dim nazev As String = "Soap_" & Format(datum, "yyyyMMdd_HHmmss") & "_" & Guid.NewGuid().ToString("N")
            Dim cestaSoapXml As String = Nastaveni.Lokalni.SoapMessagePath & "\" & nazev & ".xml"
            Dim cestaSoapPopis As String = Nastaveni.Lokalni.SoapMessagePath & "\" & nazev & ".txt"
            Using SOAP As New StreamWriter(cestaSoapXml, False)
                SOAP.Write(soapMsg)
            End Using

            Using INF As New StreamWriter(cestaSoapPopis, False)
                INF.WriteLine("SOAP zpráva     : " & nazev & ".xml")
                INF.WriteLine("Odesíláno CSUIS : " & datum)
                INF.WriteLine("Zodpovědná osoba: " & PrihlasenaOsobaUSP.ZodpovednaOsoba.NazevSlozeny())
                INF.WriteLine("Telefon ZO      : " & PrihlasenaOsobaUSP.ZodpovednaOsoba.Telefon)
                INF.WriteLine("E-mail ZO       : " & PrihlasenaOsobaUSP.ZodpovednaOsoba.Email)
                INF.WriteLine("Metoda          : " & message.MethodInfo.Name)
                INF.WriteLine("SOAP Version    : " & message.SoapVersion.ToString())
                INF.WriteLine("URL             : " & message.Url)
            End Using

        End If

    End Sub

    Public Sub LogResponse(ByVal message As SoapMessage)
        ' Uložení přijaté SOAP odpovědi do proměnné

        ' Kopírovat oldStream na nový proud
        CopyStream(oldStream, newStream)

        newStream.Position = 0
        Dim soapMsg = ExtractFromStream(newStream)

        ' Uložit do aktuálního kontextu, pokud jej máme
        Dim Embedded As HttpContext
        Embedded = HttpContext.Current

        If Not Embedded Is Nothing Then
            ' Vložit do současného kontextu
            Embedded.Items("SOAPResponse") = soapMsg
        Else
            ' Uložit v datech kontextu volání
            System.Runtime.Remoting.Messaging.CallContext.SetData("SOAPResponse", soapMsg)
        End If

        ' The stream is rewound so the deserializer starts from the beginning and not from where
        ' ExtractFromStream stopped.
        newStream.Position = 0
    End Sub

    ''' <summary>
    ''' Reads from the current position to the end. It returns an empty string when the stream is
    ''' Nothing.
    ''' </summary>
    Private Function ExtractFromStream(ByVal target As Stream) As String
        If Not target Is Nothing Then
            Dim reader As StreamReader = New StreamReader(target)
            Return reader.ReadToEnd
        Else
            Return ""
        End If

    End Function

End Class

Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Namespace WsRisre

''' <summary>
''' Root document of a batch of reservation changes. Davka is written before Signature because
''' of their Order values, and Signature sits in the XML digital signature namespace.
''' </summary>
<Serializable(),
  System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),
  System.ComponentModel.DesignerCategoryAttribute("code"),
  System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1"),
  System.Xml.Serialization.XmlRootAttribute("DataRezervaceZmena", [Namespace]:="urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1", IsNullable:=False)>
Public Class DataRezervaceZmenaType
    Private davkaField As DavkaRezervaceZmenaType

    Private signatureField As WsRisre.SignatureType

    Private davkaIDField As String

    ''' <summary>
    ''' Both children start non-Nothing, so a fresh instance serializes with an empty Davka and
    ''' an empty Signature element. Set a child to Nothing to leave it out.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.signatureField = New WsRisre.SignatureType()
        Me.davkaField = New DavkaRezervaceZmenaType()
    End Sub

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)>
    Public Property Davka() As DavkaRezervaceZmenaType
        Get
            Return Me.davkaField
        End Get
        Set(ByVal value As DavkaRezervaceZmenaType)
            Me.davkaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://www.w3.org/2000/09/xmldsig#", Order:=1)>
    Public Property Signature() As WsRisre.SignatureType
        Get
            Return Me.signatureField
        End Get
        Set(ByVal value As WsRisre.SignatureType)
            Me.signatureField = value
        End Set
    End Property

    ''' <summary>
    ''' The value must be a valid xs:ID: it starts with a letter or underscore and has no spaces
    ''' or colons, so "D1" works and "1" does not. It may not equal any other ID in the same
    ''' document, including Davka's ID. Nothing leaves the attribute out.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")>
    Public Property DavkaID() As String
        Get
            Return Me.davkaIDField
        End Get
        Set(ByVal value As String)
            Me.davkaIDField = value
        End Set
    End Property

    ''' <summary>
    ''' Shared by all instances of this class and built on first use, because creating an
    ''' XmlSerializer is costly.
    ''' </summary>
    Private Shared sSerializer As XmlSerializer
    ''' <summary>Used to serialize object to file.</summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            If sSerializer Is Nothing Then
                sSerializer = New XmlSerializer(GetType(DataRezervaceZmenaType))
            End If
            Return sSerializer
        End Get
    End Property
    ''' <summary>Serializes current DataRezervaceZmenaType object to XML string.</summary>
    ''' <returns>String with XML data for current object.</returns>
    Public Overridable Function Serialize() As String
        ' The serializer writes UTF-8 bytes with an XML declaration into memory, and the
        ' reader decodes them back into a string.
        Dim lReader As StreamReader = Nothing
        Dim lStream As MemoryStream = Nothing
        Try
            lStream = New MemoryStream
            Serializer.Serialize(lStream, Me)
            ' Writing leaves the position at the end. Without rewinding, ReadToEnd would
            ' return an empty string.
            lStream.Seek(0, SeekOrigin.Begin)
            lReader = New StreamReader(lStream)
            Dim lResult As String = lReader.ReadToEnd()
            Return lResult
        Finally
            ' Disposing the reader also closes the stream, so the second Dispose does nothing.
            If lReader IsNot Nothing Then lReader.Dispose()
            If lStream IsNot Nothing Then lStream.Dispose()
        End Try
    End Function
    ''' <summary>Creates an object of the DataRezervaceZmenaType class from XML string.</summary>
    ''' <param name="xml">String containing data in XML format.</param>
    ''' <param name="exception">If an exception occurred, it is returned as a parameter and the method returns False.</param>
    ''' <returns>If successful, an initialized instance of the file's class and a value True is returned. If not successful, the value False is returned.</returns>
    Public Shared Function Deserialize(ByVal xml As String, ByRef obj As DataRezervaceZmenaType, ByRef exception As Exception) As Boolean
        ' Both outputs are cleared first, so a failure always leaves obj as Nothing rather
        ' than whatever the caller passed in.
        exception = Nothing
        obj = Nothing
        Try
            obj = Deserialize(xml)
            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function
    ''' <summary>Creates an object of the DataRezervaceZmenaType class from XML string.</summary>
    ''' <param name="xml">String containing data in XML format.</param>
    ''' <returns>If successful, an initialized instance of the file's class and a value True is returned. If not successful, the value False is returned.</returns>
    Public Shared Function Deserialize(ByVal xml As String, ByRef obj As DataRezervaceZmenaType) As Boolean
        ' Calls the exception-reporting overload and discards the exception, leaving only the
        ' success flag.
        Dim exception As Exception = Nothing
        Return Deserialize(xml, obj, exception)
    End Function
    ''' <summary>Creates an object of the DataRezervaceZmenaType class from XML string.</summary>
    ''' <param name="xml">String containing data in XML format.</param>
    ''' <returns>Returns an initialized instance of the file's class.</returns>
    Public Shared Function Deserialize(ByVal xml As String) As DataRezervaceZmenaType
        Dim lReader As StringReader = Nothing
        Try
            ' A Nothing xml throws here. The root element must be DataRezervaceZmena in the
            ' RisrePortalAplikace namespace, otherwise deserialization throws
            ' InvalidOperationException. Default reader settings also reject a DOCTYPE.
            lReader = New StringReader(xml)
            Return Serializer.Deserialize(XmlReader.Create(lReader))
        Finally
            If lReader IsNot Nothing Then lReader.Dispose()
        End Try
    End Function
    ''' <summary>Serializes current DataRezervaceZmenaType object into file.</summary>
    ''' <param name="fileName">Full path of the outgoing file.</param>
    ''' <param name="exception">If an exception occurred, it is returned as a parameter and the method returns False.</param>
    ''' <returns>If successful, the file is saved and a value True is returned. If not successful, the value False is returned.</returns>
    Public Overridable Function SaveToFile(ByVal fileName As String, ByRef exception As Exception) As Boolean
        ' Never throws. The cause of a failure is returned in exception.
        exception = Nothing
        Try
            SaveToFile(fileName)
            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function
    ''' <summary>Serializes current DataRezervaceZmenaType object into file.</summary>
    ''' <param name="fileName">Full path of the outgoing file.</param>
    Public Overridable Sub SaveToFile(ByVal fileName As String)
        Dim lWriter As StreamWriter = Nothing
        Try
            ' Serializing before the file is opened means a serialization error leaves any
            ' existing file untouched.
            Dim lXmlOut As String = Serialize()
            Dim lFile As New FileInfo(fileName)
            ' CreateText creates the file or truncates an existing one, and writes UTF-8
            ' without a byte order mark.
            lWriter = lFile.CreateText()
            ' WriteLine adds a line break after the root element. The load methods accept it
            ' as trailing whitespace, so a save and load round trip works.
            lWriter.WriteLine(lXmlOut)
            lWriter.Close()
        Finally
            If lWriter IsNot Nothing Then lWriter.Dispose()
        End Try
    End Sub
    ''' <summary>Creates an object of the DataRezervaceZmenaType class from file.</summary>
    ''' <param name="fileName">Full path of the file.</param>
    ''' <param name="exception">If an exception occurred, it is returned as a parameter and the method returns False.</param>
    ''' <returns>If successful, an initialized instance of the file's class and a value True is returned. If not successful, the value False is returned.</returns>
    Public Shared Function LoadFromFile(ByVal fileName As String, ByRef obj As DataRezervaceZmenaType, ByRef exception As Exception) As Boolean
        ' Never throws. A missing or unreadable file and malformed XML all end as False, with
        ' the cause in exception.
        exception = Nothing
        obj = Nothing
        Try
            obj = LoadFromFile(fileName)
            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function
    ''' <summary>Creates an object of the DataRezervaceZmenaType class from file.</summary>
    ''' <param name="fileName">Full path of the file.</param>
    ''' <returns>If successful, an initialized instance of the file's class and a value True is returned. If not successful, the value False is returned.</returns>
    Public Shared Function LoadFromFile(ByVal fileName As String, ByRef obj As DataRezervaceZmenaType) As Boolean
        Dim exception As Exception = Nothing
        Return LoadFromFile(fileName, obj, exception)
    End Function
    ''' <summary>Creates an object of the DataRezervaceZmenaType class from file.</summary>
    ''' <param name="fileName">Full path of the file.</param>
    ''' <returns>Returns an initialized instance of the file's class.</returns>
    Public Shared Function LoadFromFile(ByVal fileName As String) As DataRezervaceZmenaType
        Dim lFile As FileStream = Nothing
        Dim lReader As StreamReader = Nothing
        Try
            ' FileMode.Open makes a missing file throw FileNotFoundException, which the
            ' flag-returning overloads catch.
            lFile = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            lReader = New StreamReader(lFile)
            Dim lXmlIn As String = lReader.ReadToEnd()
            ' The whole file is read and closed before parsing, so the file is not held open
            ' while the XML is deserialized.
            lReader.Close()
            lFile.Close()
            Return Deserialize(lXmlIn)
        Finally
            If lFile IsNot Nothing Then lFile.Dispose()
            If lReader IsNot Nothing Then lReader.Dispose()
        End Try
    End Function
End Class
'''<remarks/>
<Serializable(),
  System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),
  System.ComponentModel.DesignerCategoryAttribute("code"),
  System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1"),
  System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1", IsNullable:=True)>
Public Class DavkaRezervaceZmenaType
    ''' <summary>
    ''' XmlRoot gives no element name, so a standalone Serialize of this class uses
    ''' DavkaRezervaceZmenaType as the root, while inside DataRezervaceZmena the same object is
    ''' written as Davka. A Davka fragment cut from a batch document therefore does not load
    ''' through this class's Deserialize unless its root is renamed.
    ''' </summary>
    Private polozkaField As List(Of DavkaPolozkaRezervaceZmenaType)

    Private idField As String

    Public Sub New()
        MyBase.New()
        ' Starts as an empty list so items can be added at once. An empty list writes no
        ' Polozka elements.
        Me.polozkaField = New List(Of DavkaPolozkaRezervaceZmenaType)()
    End Sub

    ''' <summary>
    ''' No wrapper element is used. Each item becomes its own Polozka element directly under
    ''' this one, in list order.
    ''' </summary>
    <System.Xml.Serialization.XmlElementAttribute("Polozka", Order:=0)>
    Public Property Polozka() As List(Of DavkaPolozkaRezervaceZmenaType)
        Get
            Return Me.polozkaField
        End Get
        Set(ByVal value As List(Of DavkaPolozkaRezervaceZmenaType))
            Me.polozkaField = value
        End Set
    End Property

    ''' <summary>
    ''' This is an xs:ID like DavkaID. The two must differ when both sit in one
    ''' DataRezervaceZmena document.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")>
    Public Property ID() As String
        Get
            Return Me.idField
        End Get
        Set(ByVal value As String)
            Me.idField = value
        End Set
    End Property

    ''' <summary>
    ''' Separate from the root class's cache, because each serializer is bound to its own root
    ''' type.
    ''' </summary>
    Private Shared sSerializer As XmlSerializer
    ''' <summary>Used to serialize object to file.</summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            If sSerializer Is Nothing Then
                sSerializer = New XmlSerializer(GetType(DavkaRezervaceZmenaType))
            End If
            Return sSerializer
        End Get
    End Property
    ''' <summary>Serializes current DavkaRezervaceZmenaType object to XML string.</summary>
    ''' <returns>String with XML data for current object.</returns>
    Public Overridable Function Serialize() As String
        ' Same in-memory round trip as DataRezervaceZmenaType.Serialize, with this class as
        ' the root element.
        Dim lReader As StreamReader = Nothing
        Dim lStream As MemoryStream = Nothing
        Try
            lStream = New MemoryStream
            Serializer.Serialize(lStream, Me)
            lStream.Seek(0, SeekOrigin.Begin)
            lReader = New StreamReader(lStream)
            Dim lResult As String = lReader.ReadToEnd()
            Return lResult
        Finally
            If lReader IsNot Nothing Then lReader.Dispose()
            If lStream IsNot Nothing Then lStream.Dispose()
        End Try
    End Function
    ''' <summary>Creates an object of the DavkaRezervaceZmenaType class from XML string.</summary>
    ''' <param name="xml">String containing data in XML format.</param>
    ''' <param name="exception">If an exception occurred, it is returned as a parameter and the method returns False.</param>
    ''' <returns>If successful, an initialized instance of the file's class and a value True is returned. If not successful, the value False is returned.</returns>
    Public Shared Function Deserialize(ByVal xml As String, ByRef obj As DavkaRezervaceZmenaType, ByRef exception As Exception) As Boolean
        exception = Nothing
        obj = Nothing
        Try
            obj = Deserialize(xml)
            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function
    ''' <summary>Creates an object of the DavkaRezervaceZmenaType class from XML string.</summary>
    ''' <param name="xml">String containing data in XML format.</param>
    ''' <returns>If successful, an initialized instance of the file's class and a value True is returned. If not successful, the value False is returned.</returns>
    Public Shared Function Deserialize(ByVal xml As String, ByRef obj As DavkaRezervaceZmenaType) As Boolean
        Dim exception As Exception = Nothing
        Return Deserialize(xml, obj, exception)
    End Function
    ''' <summary>Creates an object of the DavkaRezervaceZmenaType class from XML string.</summary>
    ''' <param name="xml">String containing data in XML format.</param>
    ''' <returns>Returns an initialized instance of the file's class.</returns>
    Public Shared Function Deserialize(ByVal xml As String) As DavkaRezervaceZmenaType
        Dim lReader As StringReader = Nothing
        Try
            ' Expects the root element DavkaRezervaceZmenaType in the RisrePortalAplikace
            ' namespace, matching the output of Serialize on this class.
            lReader = New StringReader(xml)
            Return Serializer.Deserialize(XmlReader.Create(lReader))
        Finally
            If lReader IsNot Nothing Then lReader.Dispose()
        End Try
    End Function
    ''' <summary>Serializes current DavkaRezervaceZmenaType object into file.</summary>
    ''' <param name="fileName">Full path of the outgoing file.</param>
    ''' <param name="exception">If an exception occurred, it is returned as a parameter and the method returns False.</param>
    ''' <returns>If successful, the file is saved and a value True is returned. If not successful, the value False is returned.</returns>
    Public Overridable Function SaveToFile(ByVal fileName As String, ByRef exception As Exception) As Boolean
        exception = Nothing
        Try
            SaveToFile(fileName)
            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function
    ''' <summary>Serializes current DavkaRezervaceZmenaType object into file.</summary>
    ''' <param name="fileName">Full path of the outgoing file.</param>
    Public Overridable Sub SaveToFile(ByVal fileName As String)
        Dim lWriter As StreamWriter = Nothing
        Try
            Dim lXmlOut As String = Serialize()
            Dim lFile As New FileInfo(fileName)
            ' Creates or truncates the file, as in the root class.
            lWriter = lFile.CreateText()
            lWriter.WriteLine(lXmlOut)
            lWriter.Close()
        Finally
            If lWriter IsNot Nothing Then lWriter.Dispose()
        End Try
    End Sub
    ''' <summary>Creates an object of the DavkaRezervaceZmenaType class from file.</summary>
    ''' <param name="fileName">Full path of the file.</param>
    ''' <param name="exception">If an exception occurred, it is returned as a parameter and the method returns False.</param>
    ''' <returns>If successful, an initialized instance of the file's class and a value True is returned. If not successful, the value False is returned.</returns>
    Public Shared Function LoadFromFile(ByVal fileName As String, ByRef obj As DavkaRezervaceZmenaType, ByRef exception As Exception) As Boolean
        exception = Nothing
        obj = Nothing
        Try
            obj = LoadFromFile(fileName)
            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function
    ''' <summary>Creates an object of the DavkaRezervaceZmenaType class from file.</summary>
    ''' <param name="fileName">Full path of the file.</param>
    ''' <returns>If successful, an initialized instance of the file's class and a value True is returned. If not successful, the value False is returned.</returns>
    Public Shared Function LoadFromFile(ByVal fileName As String, ByRef obj As DavkaRezervaceZmenaType) As Boolean
        Dim exception As Exception = Nothing
        Return LoadFromFile(fileName, obj, exception)
    End Function
    ''' <summary>Creates an object of the DavkaRezervaceZmenaType class from file.</summary>
    ''' <param name="fileName">Full path of the file.</param>
    ''' <returns>Returns an initialized instance of the file's class.</returns>
    Public Shared Function LoadFromFile(ByVal fileName As String) As DavkaRezervaceZmenaType
        Dim lFile As FileStream = Nothing
        Dim lReader As StreamReader = Nothing
        Try
            lFile = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            lReader = New StreamReader(lFile)
            Dim lXmlIn As String = lReader.ReadToEnd()
            lReader.Close()
            lFile.Close()
            Return Deserialize(lXmlIn)
        Finally
            If lFile IsNot Nothing Then lFile.Dispose()
            If lReader IsNot Nothing Then lReader.Dispose()
        End Try
    End Function
End Class
'''<remarks/>
<Serializable(),
  System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"),
  System.ComponentModel.DesignerCategoryAttribute("code"),
  System.Xml.Serialization.XmlTypeAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1"),
  System.Xml.Serialization.XmlRootAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1", IsNullable:=True)>
Public Class DavkaPolozkaRezervaceZmenaType
    ''' <summary>
    ''' A single item of a batch. RezervaceZmena is written in the Risre namespace, not in the
    ''' RisrePortalAplikace namespace of the item itself.
    ''' </summary>
    Private rezervaceZmenaField As RezervaceZmenaType

    Private cisloField As String

    Public Sub New()
        MyBase.New()
        ' Starts non-Nothing, so every item serializes a RezervaceZmena element unless it is
        ' set to Nothing.
        Me.rezervaceZmenaField = New RezervaceZmenaType()
    End Sub

    <System.Xml.Serialization.XmlElementAttribute([Namespace]:="urn:cz:mfcr:iissp:schemas:Risre:v1", Order:=0)>
    Public Property RezervaceZmena() As RezervaceZmenaType
        Get
            Return Me.rezervaceZmenaField
        End Get
        Set(ByVal value As RezervaceZmenaType)
            Me.rezervaceZmenaField = value
        End Set
    End Property

    ''' <summary>
    ''' Stored as a string and written as given. The schema type needs a whole number of at
    ''' least 1, so "1" or "25" fit, while "0", "-2" and "1.5" do not.
    ''' </summary>
    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="positiveInteger")>
    Public Property Cislo() As String
        Get
            Return Me.cisloField
        End Get
        Set(ByVal value As String)
            Me.cisloField = value
        End Set
    End Property

    ''' <summary>
    ''' Each of the three classes keeps its own cached serializer for its own root type.
    ''' </summary>
    Private Shared sSerializer As XmlSerializer
    ''' <summary>Used to serialize object to file.</summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            If sSerializer Is Nothing Then
                sSerializer = New XmlSerializer(GetType(DavkaPolozkaRezervaceZmenaType))
            End If
            Return sSerializer
        End Get
    End Property
    ''' <summary>Serializes current DavkaPolozkaRezervaceZmenaType object to XML string.</summary>
    ''' <returns>String with XML data for current object.</returns>
    Public Overridable Function Serialize() As String
        Dim lReader As StreamReader = Nothing
        Dim lStream As MemoryStream = Nothing
        Try
            lStream = New MemoryStream
            Serializer.Serialize(lStream, Me)
            lStream.Seek(0, SeekOrigin.Begin)
            lReader = New StreamReader(lStream)
            Dim lResult As String = lReader.ReadToEnd()
            Return lResult
        Finally
            If lReader IsNot Nothing Then lReader.Dispose()
            If lStream IsNot Nothing Then lStream.Dispose()
        End Try
    End Function
    ''' <summary>Creates an object of the DavkaPolozkaRezervaceZmenaType class from XML string.</summary>
    ''' <param name="xml">String containing data in XML format.</param>
    ''' <param name="exception">If an exception occurred, it is returned as a parameter and the method returns False.</param>
    ''' <returns>If successful, an initialized instance of the file's class and a value True is returned. If not successful, the value False is returned.</returns>
    Public Shared Function Deserialize(ByVal xml As String, ByRef obj As DavkaPolozkaRezervaceZmenaType, ByRef exception As Exception) As Boolean
        exception = Nothing
        obj = Nothing
        Try
            obj = Deserialize(xml)
            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function
    ''' <summary>Creates an object of the DavkaPolozkaRezervaceZmenaType class from XML string.</summary>
    ''' <param name="xml">String containing data in XML format.</param>
    ''' <returns>If successful, an initialized instance of the file's class and a value True is returned. If not successful, the value False is returned.</returns>
    Public Shared Function Deserialize(ByVal xml As String, ByRef obj As DavkaPolozkaRezervaceZmenaType) As Boolean
        Dim exception As Exception = Nothing
        Return Deserialize(xml, obj, exception)
    End Function
    ''' <summary>Creates an object of the DavkaPolozkaRezervaceZmenaType class from XML string.</summary>
    ''' <param name="xml">String containing data in XML format.</param>
    ''' <returns>Returns an initialized instance of the file's class.</returns>
    Public Shared Function Deserialize(ByVal xml As String) As DavkaPolozkaRezervaceZmenaType
        Dim lReader As StringReader = Nothing
        Try
            lReader = New StringReader(xml)
            ' Expects the root element DavkaPolozkaRezervaceZmenaType. An item element named
            ' Polozka, as it appears inside a batch, does not match.
            Return Serializer.Deserialize(XmlReader.Create(lReader))
        Finally
            If lReader IsNot Nothing Then lReader.Dispose()
        End Try
    End Function
    ''' <summary>Serializes current DavkaPolozkaRezervaceZmenaType object into file.</summary>
    ''' <param name="fileName">Full path of the outgoing file.</param>
    ''' <param name="exception">If an exception occurred, it is returned as a parameter and the method returns False.</param>
    ''' <returns>If successful, the file is saved and a value True is returned. If not successful, the value False is returned.</returns>
    Public Overridable Function SaveToFile(ByVal fileName As String, ByRef exception As Exception) As Boolean
        exception = Nothing
        Try
            SaveToFile(fileName)
            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function
    ''' <summary>Serializes current DavkaPolozkaRezervaceZmenaType object into file.</summary>
    ''' <param name="fileName">Full path of the outgoing file.</param>
    Public Overridable Sub SaveToFile(ByVal fileName As String)
        Dim lWriter As StreamWriter = Nothing
        Try
            Dim lXmlOut As String = Serialize()
            Dim lFile As New FileInfo(fileName)
            ' Creates or truncates the file, as in the root class.
            lWriter = lFile.CreateText()
            lWriter.WriteLine(lXmlOut)
            lWriter.Close()
        Finally
            If lWriter IsNot Nothing Then lWriter.Dispose()
        End Try
    End Sub
    ''' <summary>Creates an object of the DavkaPolozkaRezervaceZmenaType class from file.</summary>
    ''' <param name="fileName">Full path of the file.</param>
    ''' <param name="exception">If an exception occurred, it is returned as a parameter and the method returns False.</param>
    ''' <returns>If successful, an initialized instance of the file's class and a value True is returned. If not successful, the value False is returned.</returns>
    Public Shared Function LoadFromFile(ByVal fileName As String, ByRef obj As DavkaPolozkaRezervaceZmenaType, ByRef exception As Exception) As Boolean
        exception = Nothing
        obj = Nothing
        Try
            obj = LoadFromFile(fileName)
            Return True
        Catch ex As Exception
            exception = ex
            Return False
        End Try
    End Function
    ''' <summary>Creates an object of the DavkaPolozkaRezervaceZmenaType class from file.</summary>
    ''' <param name="fileName">Full path of the file.</param>
    ''' <returns>If successful, an initialized instance of the file's class and a value True is returned. If not successful, the value False is returned.</returns>
    Public Shared Function LoadFromFile(ByVal fileName As String, ByRef obj As DavkaPolozkaRezervaceZmenaType) As Boolean
        Dim exception As Exception = Nothing
        Return LoadFromFile(fileName, obj, exception)
    End Function
    ''' <summary>Creates an object of the DavkaPolozkaRezervaceZmenaType class from file.</summary>
    ''' <param name="fileName">Full path of the file.</param>
    ''' <returns>Returns an initialized instance of the file's class.</returns>
    Public Shared Function LoadFromFile(ByVal fileName As String) As DavkaPolozkaRezervaceZmenaType
        Dim lFile As FileStream = Nothing
        Dim lReader As StreamReader = Nothing
        Try
            ' A missing file throws here, and the flag-returning overloads catch it.
            lFile = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            lReader = New StreamReader(lFile)
            Dim lXmlIn As String = lReader.ReadToEnd()
            lReader.Close()
            lFile.Close()
            Return Deserialize(lXmlIn)
        Finally
            If lFile IsNot Nothing Then lFile.Dispose()
            If lReader IsNot Nothing Then lReader.Dispose()
        End Try
    End Function
End Class

End Namespace

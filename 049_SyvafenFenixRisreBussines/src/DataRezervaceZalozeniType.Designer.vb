Option Strict Off
Option Explicit On

Imports System
Imports System.Xml
Imports System.Xml.Serialization
Imports System.IO
Imports System.ComponentModel

Namespace WsRisre

<System.CodeDom.Compiler.GeneratedCodeAttribute("System.Xml", "4.0.30319.233"), _
 System.SerializableAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Xml.Serialization.XmlTypeAttribute(Namespace:="urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1"), _
 System.Xml.Serialization.XmlRootAttribute("DataRezervaceZalozeni", Namespace:="urn:cz:mfcr:iissp:schemas:RisrePortalAplikace:v1", IsNullable:=False)> _
Public Class DataRezervaceZalozeniType

    Private davkaField As DavkaRezervaceZalozeniType

    Private signatureField As WsRisre.SignatureType

    Private davkaIDField As String

    <System.Xml.Serialization.XmlElementAttribute(Order:=0)> _
    Public Property Davka() As DavkaRezervaceZalozeniType
        Get
            Return Me.davkaField
        End Get
        Set(ByVal value As DavkaRezervaceZalozeniType)
            Me.davkaField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlElementAttribute(Namespace:="http://www.w3.org/2000/09/xmldsig#", Order:=1)> _
    Public Property Signature() As WsRisre.SignatureType
        Get
            Return Me.signatureField
        End Get
        Set(ByVal value As WsRisre.SignatureType)
            Me.signatureField = value
        End Set
    End Property

    <System.Xml.Serialization.XmlAttributeAttribute(DataType:="ID")> _
    Public Property DavkaID() As String
        Get
            Return Me.davkaIDField
        End Get
        Set(ByVal value As String)
            Me.davkaIDField = value
        End Set
    End Property

    Public Sub New()
        MyBase.New()
        Me.signatureField = New WsRisre.SignatureType()
        Me.davkaField = New DavkaRezervaceZalozeniType()
    End Sub

#Region "Serialize/Deserialize"
    '''<summary>
    ''' Serializes current DataRezervaceZalozeniType object into an XML document
    '''</summary>
    '''<returns>string XML value</returns>
    Public Overridable Function Serialize() As String
        Dim streamReader As StreamReader = Nothing
        Dim memoryStream As MemoryStream = Nothing
        Try
            memoryStream = New MemoryStream()
            Serializer.Serialize(memoryStream, Me)
            memoryStream.Seek(0, SeekOrigin.Begin)

            streamReader = New StreamReader(memoryStream)
            Serialize = streamReader.ReadToEnd()
        Finally
            If Not (streamReader Is Nothing) Then
                streamReader.Dispose()
            End If
            If Not (memoryStream Is Nothing) Then
                memoryStream.Dispose()
            End If
        End Try
    End Function

    '''<summary>
    ''' Deserializes XML markup into an DataRezervaceZalozeniType object
    '''</summary>
    '''<param name="xml">string XML markup to deserialize</param>
    '''<param name="obj">Output DataRezervaceZalozeniType object</param>
    '''<param name="exception">output Exception value if deserialize failed</param>
    '''<returns>true if this XmlSerializer can deserialize the object; otherwise, false</returns>
    Public Shared Function Deserialize(ByVal xml As String, ByRef obj As DataRezervaceZalozeniType, ByRef exception As Exception) As Boolean
        exception = Nothing
        obj = Nothing
        Try
            obj = Deserialize(xml)
            Deserialize = True
        Catch ex As Exception
            exception = ex
            Deserialize = False
        End Try
    End Function

    Public Shared Function Deserialize(ByVal xml As String, ByRef obj As DataRezervaceZalozeniType) As Boolean
        Dim exception As Exception = Nothing
        Deserialize = Deserialize(xml, obj, exception)
    End Function

    Public Shared Function Deserialize(ByVal xml As String) As DataRezervaceZalozeniType
        Dim stringReader As StringReader = Nothing
        Try
            stringReader = New StringReader(xml)
            Deserialize = CType(Serializer.Deserialize(XmlReader.Create(stringReader)), DataRezervaceZalozeniType)
        Finally
            If Not (stringReader Is Nothing) Then
                stringReader.Dispose()
            End If
        End Try
    End Function

    '''<summary>
    ''' Serializes current DataRezervaceZalozeniType object into file
    '''</summary>
    '''<param name="fileName">full path of outupt xml file</param>
    '''<param name="exception">output Exception value if failed</param>
    '''<returns>true if can serialize and save into file; otherwise, false</returns>
    Public Overridable Function SaveToFile(ByVal fileName As String, ByRef exception As Exception) As Boolean
        exception = Nothing
        Try
            SaveToFile(fileName)
            SaveToFile = True
        Catch ex As Exception
            exception = ex
            SaveToFile = False
        End Try
    End Function

    Public Overridable Sub SaveToFile(ByVal fileName As String)
        Dim streamWriter As StreamWriter = Nothing
        Try
            Dim xmlString As String = Serialize()
            Dim xmlFile As FileInfo = New FileInfo(fileName)

            streamWriter = xmlFile.CreateText()
            streamWriter.WriteLine(xmlString)
            streamWriter.Close()
        Finally
            If Not (streamWriter Is Nothing) Then
                streamWriter.Dispose()
            End If
        End Try
    End Sub

    '''<summary>
    ''' Deserializes xml markup from file into an DataRezervaceZalozeniType object
    '''</summary>
    '''<param name="fileName">string xml file to load and deserialize</param>
    '''<param name="obj">Output DataRezervaceZalozeniType object</param>
    '''<param name="exception">output Exception value if deserialize failed</param>
    '''<returns>true if this XmlSerializer can deserialize the object; otherwise, false</returns>
    Public Shared Function LoadFromFile(ByVal fileName As String, ByRef obj As DataRezervaceZalozeniType, ByRef exception As Exception) As Boolean
        exception = Nothing
        obj = Nothing
        Try
            obj = LoadFromFile(fileName)
            LoadFromFile = True
        Catch ex As Exception
            exception = ex
            LoadFromFile = False
        End Try
    End Function

    Public Shared Function LoadFromFile(ByVal fileName As String, ByRef obj As DataRezervaceZalozeniType) As Boolean
        Dim exception As Exception = Nothing
        LoadFromFile = LoadFromFile(fileName, obj, exception)
    End Function

    Public Shared Function LoadFromFile(ByVal fileName As String) As DataRezervaceZalozeniType
        Dim file As FileStream = Nothing
        Dim sr As StreamReader = Nothing
        Try
            file = New FileStream(fileName, FileMode.Open, FileAccess.Read)
            sr = New StreamReader(file)
            Dim xmlString As String = sr.ReadToEnd()
            sr.Close()
            file.Close()

            LoadFromFile = Deserialize(xmlString)
        Finally
            If Not (file Is Nothing) Then
                file.Dispose()
            End If
            If Not (sr Is Nothing) Then
                sr.Dispose()
            End If
        End Try
    End Function

#End Region

#Region "Serializer"
    '''<summary>
    ''' Used to serialize/deserialize DataRezervaceZalozeniType
    '''</summary>
    Private Shared ReadOnly Property Serializer() As XmlSerializer
        Get
            If (sSerializer Is Nothing) Then
                sSerializer = New XmlSerializer(GetType(DataRezervaceZalozeniType))
            End If
            Return sSerializer
        End Get
    End Property

    Private Shared sSerializer As XmlSerializer
#End Region

End Class

End Namespace

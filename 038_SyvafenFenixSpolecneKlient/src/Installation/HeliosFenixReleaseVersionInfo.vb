Namespace Installation
    ''' <summary>
    ''' Root element of the release version record (Bin\hfv.inf) that InstallationTools reads.
    ''' </summary>
    <Serializable(), _
    System.Xml.Serialization.XmlTypeAttribute(AnonymousType:=True), _
    System.Xml.Serialization.XmlRootAttribute([Namespace]:="", IsNullable:=False)> _
    Public Class HeliosFenixReleaseVersionInfo
        Public Property VerMajor As String
        Public Property VerMinor As String
        Public Property VerPatch As String
    End Class
End Namespace

' Marks a web-service client method so that its SOAP calls pass through SoapMessageLogger. The
' framework reads ExtensionType to create that extension, and reads Priority (default 0) to place
' it among other extensions.
Imports System.Web.Services.Protocols

<AttributeUsage(AttributeTargets.Method)> _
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
        Set(ByVal Value As Integer)
            m_Priority = Value
        End Set
    End Property

End Class

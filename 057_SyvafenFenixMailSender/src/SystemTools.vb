Imports System.Net

Friend Class SystemTools

    ''' <summary>
    ''' Nastaví SecurityProtocol Tls,Tls11,Tls12 a 12288(Tls 13 - definován až ve Win kompilaci systému od ver. 1903)
    ''' </summary>
    Friend Shared Sub SetSecurityProtocols()
        ' When the runtime already lets the OS choose protocols, that choice is kept as is.
        If ServicePointManager.SecurityProtocol = SecurityProtocolType.SystemDefault Then Return

        If Not ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls) Then
            ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls
        End If

        If Not ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls11) Then
            ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls11
        End If

        If Not ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls12) Then
            ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls12
        End If

        If Not ServicePointManager.SecurityProtocol.HasFlag(SecurityProtocolType.Tls13) Then
            ServicePointManager.SecurityProtocol = ServicePointManager.SecurityProtocol Or SecurityProtocolType.Tls13
        End If
    End Sub
End Class

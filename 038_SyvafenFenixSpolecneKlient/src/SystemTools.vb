Imports Syvafen.Fenix.Security.Core

Class SystemTools

    ''' <summary>
    ''' Adds Tls, Tls11, Tls12 and one raw enum value to the process-wide ServicePointManager
    ''' protocol set, keeping flags already present. Each step has its own Try so a value the
    ''' runtime rejects does not stop the later ones.
    ''' </summary>
    Friend Shared Sub SetSecurityProtocols()
        ' When the runtime already lets the OS choose protocols, that choice is kept as is.
        If Net.ServicePointManager.SecurityProtocol = Net.SecurityProtocolType.SystemDefault Then Return

        Try
            If Not Net.ServicePointManager.SecurityProtocol.HasFlag(Net.SecurityProtocolType.Tls) Then
                Net.ServicePointManager.SecurityProtocol = Net.ServicePointManager.SecurityProtocol Or Net.SecurityProtocolType.Tls
            End If
        Catch ex As Exception
        End Try

        Try
            If Not Net.ServicePointManager.SecurityProtocol.HasFlag(Net.SecurityProtocolType.Tls11) Then
                Net.ServicePointManager.SecurityProtocol = Net.ServicePointManager.SecurityProtocol Or Net.SecurityProtocolType.Tls11
            End If
        Catch ex As Exception
        End Try

        Try
            If Not Net.ServicePointManager.SecurityProtocol.HasFlag(Net.SecurityProtocolType.Tls12) Then
                Net.ServicePointManager.SecurityProtocol = Net.ServicePointManager.SecurityProtocol Or Net.SecurityProtocolType.Tls12
            End If
        Catch ex As Exception
        End Try

        Try
            ' The number is cast to the enum and OR-ed in the same way as the named members above,
            ' only when its bits are not already set.
            If Not Net.ServicePointManager.SecurityProtocol.HasFlag(CType(12288, Net.SecurityProtocolType)) Then
                Net.ServicePointManager.SecurityProtocol = Net.ServicePointManager.SecurityProtocol Or CType(12288, Net.SecurityProtocolType)
            End If
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Derives a short code from the trimmed, lower-cased process name. Names containing the
    ''' spolecnyspoustec marker give "SSP", names containing ".idm." give "IDM", three-letter names
    ''' and "fenix" are upper-cased (e.g. "abc" gives "ABC"), and anything else or any error gives
    ''' an empty string. The result is typed as Object.
    ''' </summary>
    Friend Shared Function GetCurrentAppShortCut()
        Dim retVal As String = String.Empty
        Try
            retVal = Trim(LCase(Process.GetCurrentProcess.ProcessName))
            ' InStr returns the match position, treated as True when nonzero. This test runs
            ' first, so a name matching both patterns gives "SSP".
            If InStr(retVal, "syvafen.fenix.spolecnyspoustec") Then
                retVal = "SSP"
            ElseIf InStr(retVal, ".idm.") Then
                retVal = "IDM"
            ElseIf Len(retVal) = 3 Or retVal = "fenix" Then
                retVal = UCase(retVal)
            Else
                retVal = String.Empty
            End If
        Catch ex As Exception
        End Try
        Return retVal
    End Function

End Class

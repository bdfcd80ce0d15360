' Reads, writes and deletes named license keys, creating a new LicenseTableGateway for each call,
' so no state is kept between calls.
Namespace Licensing
Public Class LicenseKeyPersistor

    Public Overridable Sub DeleteKey(ByVal keyName As String)

        Dim license As New LicenseTableGateway()
        license.Name = keyName
        license.Delete()

    End Sub 'DeleteKey

    Public Overridable Sub SaveKey( _
        ByVal keyName As String, _
        ByVal keyValue As String _
        )

        Dim license As New LicenseTableGateway()
        license.Name = keyName
        license.Value = keyValue
        license.Save()

    End Sub 'SaveKey

    Public Overridable Function LoadKey( _
        ByVal keyName As String _
        ) As String

        Dim license As New LicenseTableGateway()
        license.Name = keyName
        license.Fill()
        ' When no row has this name, Fill leaves the value at its empty-string default, so a
        ' missing key reads as an empty string.
        Return license.Value

    End Function 'LoadKey

End Class
End Namespace

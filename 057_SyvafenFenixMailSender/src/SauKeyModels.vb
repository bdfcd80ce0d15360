Imports System.Runtime.InteropServices

''' <summary>
''' Internal request model for API SauKey (AuthenticatedAdminDbAccessControllerBase)
''' </summary>
Public Class SauKeyRequest
    Public Property DatabaseProfile As String = ""
    Public Property SKey As String = ""
    Public Property Keys As List(Of SauKeyItem) = New List(Of SauKeyItem)()
End Class

''' <summary>
''' Request model for SauKeyCreateRequestDto (API path /api/saukey/create)
''' Usage identical to SauKeyRequest, but maps to SauKeyCreateRequestDto in Panel
''' </summary>
Public Class SauKeyCreateRequest
    Public Property DatabaseProfile As String = ""
    Public Property SKey As String = ""
    Public Property Keys As List(Of SauKeyItem) = New List(Of SauKeyItem)()
End Class

''' <summary>
''' COM-visible class representing a single SAU key item.
''' </summary>
<ComVisible(True)>
<Guid("B2C3D4E5-F678-9012-3456-7890ABCDEF11")>
<ClassInterface(ClassInterfaceType.None)>
<ProgId("Fenix.SauKeyDataItem")>
Public Class SauKeyDataItem
    Implements ISauKeyDataItem

    Public Property KeyText As String Implements ISauKeyDataItem.KeyText
    Public Property KeyValue As Object Implements ISauKeyDataItem.KeyValue
    Public Property Param1 As String Implements ISauKeyDataItem.Param1
    Public Property Param2 As String Implements ISauKeyDataItem.Param2

End Class

''' <summary>
''' COM-visible class for SAU key data - acts as a collection and data structure.
''' Multiple AddKey calls accumulate keys in the list.
''' </summary>
<ComVisible(True)>
<Guid("B2C3D4E5-F678-9012-3456-7890ABCDEF15")>
<ClassInterface(ClassInterfaceType.None)>
<ProgId("Fenix.SauKeyData")>
Public Class SauKeyData
    Implements ISauKeyData

    Private _keys As New List(Of SauKeyDataItem)

    ''' <summary>
    ''' Property for the number of keys in the list
    ''' </summary>
    Public ReadOnly Property Count As Integer Implements ISauKeyData.Count
        Get
            Return _keys.Count
        End Get
    End Property

    ''' <summary>
    ''' Method for adding a new key to the list
    ''' </summary>
    ''' <param name="keyText">The key text (e.g. "Email", "Telefon").</param>
    ''' <param name="keyValue">The key value.</param>
    ''' <param name="param1">Optional parameter 1 (default "").</param>
    ''' <param name="param2">Optional parameter 2 (default "").</param>
    Public Sub AddKey(keyText As String, keyValue As Object, Optional param1 As String = "", Optional param2 As String = "") Implements ISauKeyData.AddKey
        _keys.Add(New SauKeyDataItem() With {
            .KeyText = keyText,
            .KeyValue = keyValue,
            .Param1 = param1,
            .Param2 = param2
        })
    End Sub

    ''' <summary>
    ''' Method for retrieving a key at the given index position
    ''' </summary>
    ''' <param name="index">Zero-based index.</param>
    ''' <returns>The key at the given index, or Nothing.</returns>
    Public Function GetKey(index As Integer) As ISauKeyDataItem Implements ISauKeyData.GetKey
        If index >= 0 AndAlso index < _keys.Count Then
            Return _keys(index)
        End If
        Return Nothing
    End Function

    ''' <summary>
    ''' Method for removing all keys from the list
    ''' </summary>
    Public Sub Clear() Implements ISauKeyData.Clear
        _keys.Clear()
    End Sub

    ''' <summary>
    ''' Converts the key data to the items expected by the API.
    ''' </summary>
    Friend Function ToSauKeyItems() As List(Of SauKeyItem)
        Dim result As New List(Of SauKeyItem)()
        For Each key In _keys
            Dim keyValueBytes As Byte() = Nothing

            If key.KeyValue IsNot Nothing Then
                If TypeOf key.KeyValue Is Byte() Then
                    keyValueBytes = DirectCast(key.KeyValue, Byte())
                ElseIf TypeOf key.KeyValue Is String Then
                    keyValueBytes = System.Text.Encoding.UTF8.GetBytes(DirectCast(key.KeyValue, String))
                Else
                    keyValueBytes = System.Text.Encoding.UTF8.GetBytes(Convert.ToString(key.KeyValue, System.Globalization.CultureInfo.InvariantCulture))
                End If
            End If

            result.Add(New SauKeyItem() With {
                .KeyText = key.KeyText,
                .KeyValue = keyValueBytes,
                .Param1 = key.Param1,
                .Param2 = key.Param2
            })
        Next
        Return result
    End Function

End Class

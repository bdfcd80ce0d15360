Option Explicit On

Namespace LicensingII

''' <summary>
''' Holds one licence: a client list with a GUID and customer id, built empty, parsed from XML text,
''' or from given values.
''' </summary>
Public Class LicenceRecord

    Property LicenceClientList() As LicenceClientList

    Public Property GUID As String

    Public Property CustomerId() As String

    Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Copies the fields of the deserialized record. If deserialization gives Nothing, every
    ''' property stays Nothing.
    ''' </summary>
    Sub New(ByVal XmlText As String)
        MyBase.New()
        ' The factory returns a separate record, so its values are copied into this instance,
        ' since a constructor cannot replace Me.
        Dim li As LicenceRecord = Syvafen.Fenix.SpolecneKlient.LicenceXmlArea.LicenceXmlFactory.DeserializeLicenceRecord(XmlText)
        If Not li Is Nothing Then
            LicenceClientList = li.LicenceClientList
            GUID = li.GUID
            CustomerId = li.CustomerId
        End If
    End Sub

    Sub New(ByVal LicenceClientList As LicenceClientList, ByVal GUID As String, ByVal CustomerId As String)
        MyBase.New()
        ' Me is needed because the parameters share the property names; without it each assignment
        ' would target the parameter.
        Me.LicenceClientList = LicenceClientList
        Me.GUID = GUID
        Me.CustomerId = CustomerId
    End Sub
End Class

End Namespace

' Turns licence XML text into a LicenceRecord. The text is first deserialized into the
' HeliosFenixLicenceRecord classes, and then each LicenceClient element is copied into a
' LicensingII.LicenceClient whose listed features and sub-features are marked enabled. Any
' exception, a missing record or a blank guid yields Nothing instead of an exception, so callers
' need only a Nothing check.
Imports Syvafen.Fenix.SpolecneKlient.LicensingII
Imports System.Xml.Serialization
Imports System.IO
Imports System.Xml

Namespace LicenceXmlArea
Public Class LicenceXmlFactory

    Public Shared Function DeserializeLicenceRecord(ByVal XmlText As String) As LicenceRecord
        Try
            Dim objDeSerializer As New XmlSerializer(GetType(HeliosFenixLicenceRecord), "http://www.w3.org/2001/XMLSchema")
            Dim objFs As StringReader = New StringReader(XmlText)
            Dim objInStream As XmlTextReader = New XmlTextReader(objFs)
            ' With DTD processing prohibited, input that carries a DOCTYPE makes the reader throw,
            ' and the Catch below turns that into Nothing.
            objInStream.DtdProcessing = DtdProcessing.Prohibit
            Dim objFenixLicenceRecord As HeliosFenixLicenceRecord = DirectCast(objDeSerializer.Deserialize(objInStream), HeliosFenixLicenceRecord)
            objInStream.Close()
            objFs.Close()
            If Not objFenixLicenceRecord Is Nothing Then
                If objFenixLicenceRecord.guid Is Nothing Then Return Nothing
                ' A guid made only of spaces counts as missing: for example "   " trims to an
                ' empty string, and the whole record is rejected.
                If Trim(objFenixLicenceRecord.guid) = String.Empty Then Return Nothing
                Dim objLic As LicenceClientList = FillLicenceClientList(objFenixLicenceRecord)
                ' A failure while copying any client discards the whole record rather than
                ' returning a partial list.
                If objLic Is Nothing Then Return Nothing
                Return New LicenceRecord() With {.GUID = objFenixLicenceRecord.guid, .CustomerId = objFenixLicenceRecord.CustomerId, .LicenceClientList = objLic}
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Shared Function FillLicenceClientList(ByVal LicenceRecord As HeliosFenixLicenceRecord) As LicenceClientList
        Dim license As New LicenceClientList()
        Try
            ' LicenceXmlArea.LicenceClient is the XML shape and LicensingII.LicenceClient is the
            ' object built from it, so both names are qualified; a Nothing array here throws and
            ' ends in the Catch below.
            For Each ClientLicItem As LicenceXmlArea.LicenceClient In LicenceRecord.LicenceClient
                Dim Ic As String = ClientLicItem.Ic
                Dim primary As Boolean
                ' Primary counts only when the attribute was present in the XML; otherwise the
                ' client is treated as not primary.
                If ClientLicItem.PrimarySpecified Then
                    primary = ClientLicItem.Primary
                Else
                    primary = False
                End If
                Dim MunicipalCode As String = ClientLicItem.MunicipalCode
                Dim objLicClient As New LicensingII.LicenceClient(Ic, primary, MunicipalCode)
                FillLicenceClientListFeatures(ClientLicItem.Feature, objLicClient.FeatureList)
                FillLicenceClientListFeatures(ClientLicItem.SubFeature, objLicClient.SubFeatureList)
                license.Add(objLicClient)
            Next
            Return license
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Shared Sub FillLicenceClientListFeatures(ByRef Feature() As FeatureItem, ByRef FeatureList As LicenceFeatureList)
        For Each item As FeatureItem In Feature
            Dim code As String = ""
            Dim fromDate As Date? = Nothing
            Dim toDate As Date? = Nothing
            ' Items and ItemsElementName are parallel arrays: entry i of ItemsElementName tells
            ' which kind of value Items(i) holds.
            For i As Integer = 0 To item.Items.Length - 1
                Select Case item.ItemsElementName(i)
                    Case ItemsChoiceType.Code
                        code = item.Items(i).ToString
                    Case ItemsChoiceType.FromDate
                        fromDate = item.Items(i)
                    Case ItemsChoiceType.ToDate
                        toDate = item.Items(i)
                End Select
                ' The lookup runs after each element with the code read so far; a result of -1
                ' means no matching feature, so the list is left unchanged.
                Dim f As Integer = FeatureList.Find("Code", code)
                If f <> -1 Then
                    FeatureList(f).Enabled = True
                    FeatureList(f).FromDate = fromDate
                    FeatureList(f).ToDate = toDate
                End If
            Next
        Next
    End Sub

End Class
End Namespace

' Keeps every accounting template in a sorted list keyed by its Id for lookup by id. NaplnitVsemi
' loads all template rows through CUcetniSablonaDataSez and wraps each one in a CUcetniSablona.
' DatSablonu then answers lookups from that list.
Option Strict On
Option Explicit On

Imports Syvafen.Fenix.Data
Imports Syvafen.Fenix.Com.UniServer.Data

Public Class CUcetniSablonaSez
    Implements IUcetniSablonaSez

    Private mSezUcetnichSablonSerazenyDleId As SortedList(Of Integer, CUcetniSablona)

#Region "IUcetniSablonaSez"
    Public Function DatSablonu(ByVal aIdSablony As Integer) As IUcetniSablona Implements IUcetniSablonaSez.DatSablonu
        ' IndexOfKey returns -1 for an unknown id, so a missing template yields Nothing rather
        ' than an exception.
        If mSezUcetnichSablonSerazenyDleId.IndexOfKey(aIdSablony) >= 0 Then
            DatSablonu = mSezUcetnichSablonSerazenyDleId(aIdSablony)
        Else
            DatSablonu = Nothing
        End If
    End Function
#End Region 'IUcetniSablonaSez

    Public Sub NaplnitVsemi(ByVal aDbServer As CDbServer)
        Dim mSezVsechDat As New CUcetniSablonaDataSez
        Call mSezVsechDat.NaplnitVsemi(aDbServer)
        For Each dat As CUcetniSablonaData In mSezVsechDat
            Dim ucSabl As New CUcetniSablona(dat)
            ' SortedList.Add throws on a duplicate key. Two rows with the same id_sab, or a second
            ' NaplnitVsemi call on the same instance, stop the load at the first repeated id.
            mSezUcetnichSablonSerazenyDleId.Add(ucSabl.Id, ucSabl)
        Next dat
    End Sub

    Public Sub New()
        MyBase.New()
        mSezUcetnichSablonSerazenyDleId = New SortedList(Of Integer, CUcetniSablona)
    End Sub
End Class

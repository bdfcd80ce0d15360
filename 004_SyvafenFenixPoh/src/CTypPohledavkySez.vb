' Holds one owner's receivable types as CTypPohledavky objects. NaplnitVSemi reloads the whole
' list through a CTypPohledavkyDataSez, and DatItemPodleZkratky searches it by zkr_pohl.
Imports Syvafen.Fenix.Com
Imports Syvafen.Fenix.Poh.Data

<Microsoft.VisualBasic.ComClass(CTypPohledavkySez.ClassId, CTypPohledavkySez.InterfaceId, CTypPohledavkySez.EventsId)> _
Public Class CTypPohledavkySez
  Inherits System.Collections.Generic.List(Of CTypPohledavky)

  Public Const ClassId As String = "29dc2616-0907-4bd5-a6ac-ecd8fd5c0dc9"
  Public Const InterfaceId As String = "9c2c4214-1f03-4dfb-827c-76bb318b21dd"
  Public Const EventsId As String = "6a7677ea-c9dc-4600-b0a2-45eb493a1b26"

  Public Sub NaplnitVSemi(ByVal aIcoMajitele As CIco)
    ' Cleared first so that a refill replaces the list rather than appending to it.
    Me.Clear()
    Dim lTypSezDataSez As New CTypPohledavkyDataSez
    lTypSezDataSez.NaplnitVsemi(CType(aIcoMajitele.Hodnota, Decimal), CPohServer.DbServer())

    For Each lTypData As CTypPohledavkyData In lTypSezDataSez
      Dim lTyp As New CTypPohledavky(lTypData)
      Me.Add(lTyp)
    Next
  End Sub

  Public Function DatItemPodleZkratky(ByVal aZkratka As Int16) As CTypPohledavky
    For Each lTyp As CTypPohledavky In Me
      ' A linear scan that returns the first match in load order. Later duplicates are never
      ' returned, and no match gives Nothing.
      If lTyp.zkr_pohl = aZkratka Then
        Return lTyp
      End If
    Next
    Return Nothing
  End Function

  Public Sub New()
    Me.Clear()
  End Sub

End Class

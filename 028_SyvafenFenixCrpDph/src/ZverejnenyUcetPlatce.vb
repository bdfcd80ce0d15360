Option Explicit On

'Zverejneny bankovni ucet platce DPH pro pouziti v jinych komponentach
''' <exclude/>
<ComClass(ZverejnenyUcetPlatce.ClassId, ZverejnenyUcetPlatce.InterfaceId, ZverejnenyUcetPlatce.EventsId)>
Public Class ZverejnenyUcetPlatce
    Public Const ClassId As String = "6d3b9e27-41c8-4f0a-9b52-e87a3c1d5f90"
    Public Const InterfaceId As String = "2a8f6c14-93d7-4e5b-a0c1-5b7e2d9f3a68"
    Public Const EventsId As String = "c4e1a7d9-6b2f-4c83-8e95-0f3d7a1b6c24"

    Public Sub New()
        MyBase.New()
    End Sub

    Public Enum ETypUctu
        Standardni = 0
        Nestandardni = 1
    End Enum

    Public Property CisloUctu As String
    Public Property KodBanky As String
    Public Property TypUctu As ETypUctu
    Public Property DatumZverejneni As Date
End Class

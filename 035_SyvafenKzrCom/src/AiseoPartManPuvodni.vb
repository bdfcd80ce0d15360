' Converts the srKzr service's AiseoNetPartManPuvodni records into objects COM can read.
' AiseoPartManPuvodniList.DejPolePartManPuvodni walks the service array and wraps each element in
' an AiseoPartManPuvodni. That wrapper's Friend constructor copies JeManzelstvi and passes the
' four text values through Funkce.NaString. The wrappers have no setters, and the only public
' constructor leaves every field at its default, so populated objects come from this conversion.
Imports Syvafen.KzrCom.srKzr

<ComClass(AiseoPartManPuvodni.ClassId, AiseoPartManPuvodni.InterfaceId, AiseoPartManPuvodni.EventsId)> _
Public Class AiseoPartManPuvodni

    Public Const ClassId As String = "DD6F5710-78DB-4C89-9DCF-A58CED3E1EB1"
    Public Const InterfaceId As String = "1EB20A5F-132D-46BC-92F1-74CE1CE8A348"
    Public Const EventsId As String = "688BF280-0D0A-45A0-A3D6-113E8EC4E396"

    Public Sub New()

    End Sub
    ''' <summary>
    ''' A Nothing partMan leaves JeManzelstvi False and all four strings Nothing rather than empty.
    ''' The list conversion produces such objects for any Nothing element in the service array.
    ''' </summary>
    Friend Sub New(partMan As AiseoNetPartManPuvodni)
        If Not partMan Is Nothing Then
            With (partMan)
                _JeManzelstvi = .JeManzelstvi
                _PartManDo = Funkce.NaString(.PartManDo)
                _PartManOd = Funkce.NaString(.PartManOd)
                _PartManZrusKod = Funkce.NaString(.PartManZrusKod)
                _PartManZrusText = Funkce.NaString(.PartManZrusText)
            End With
        End If

    End Sub

    Private _JeManzelstvi As Boolean
    Public ReadOnly Property JeManzelstvi As Boolean
        Get
            Return _JeManzelstvi
        End Get
    End Property

    Private _PartManDo As String
    Public ReadOnly Property PartManDo As String
        Get
            Return _PartManDo
        End Get
    End Property

    Private _PartManOd As String
    Public ReadOnly Property PartManOd As String
        Get
            Return _PartManOd
        End Get
    End Property

    Private _PartManZrusKod As String
    Public ReadOnly Property PartManZrusKod As String
        Get
            Return _PartManZrusKod
        End Get
    End Property

    Private _PartManZrusText As String
    Public ReadOnly Property PartManZrusText As String
        Get
            Return _PartManZrusText
        End Get
    End Property

End Class

Friend Class AiseoPartManPuvodniList
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Najde a převede pole do typu, které lze použít v COM
    ''' </summary>
    ''' <param name="polePM">Nalezený seznam partnerství</param>
    ''' <returns>Převedná tabulka pro převedení do COM</returns>
    Friend Shared Function DejPolePartManPuvodni(polePM As AiseoNetPartManPuvodni()) As AiseoPartManPuvodni()

        ' Starts as a zero-length array, so a Nothing input returns an empty array rather than
        ' Nothing.
        Dim navrat(-1) As AiseoPartManPuvodni
        If Not polePM Is Nothing Then
            ' Sized one-to-one with the input and filled in the same order. For example, three
            ' service records give ReDim navrat(2) and indexes 0 to 2.
            ReDim navrat(polePM.Length - 1)
            For i As Integer = 0 To polePM.Length - 1
                navrat(i) = New AiseoPartManPuvodni(polePM(i))
            Next
        End If
        Return navrat
    End Function
End Class

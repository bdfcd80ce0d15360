' Turns document records received as RobNetDoklad into COM-visible RobDoklad objects. The text
' document-type code is translated into an EDruhDokladu value, and the number and expiry are
' copied through the Funkce helpers. RobDokladList converts a whole array the same way, keeping
' its order and length.
Imports System.Runtime.InteropServices
Imports Syvafen.KzrCom.Enums
Imports Syvafen.KzrCom.srKzr


''' <summary>
''' Objekt s daty dokladu pro ROB
''' </summary>
<ComClass(RobDoklad.ClassId, RobDoklad.InterfaceId, RobDoklad.EventsId)> _
Public Class RobDoklad

    Public Const ClassId As String = "10ed808b-1fee-4ae4-91fa-de89c7df7289"
    Public Const InterfaceId As String = "be0c6714-cc37-4c07-85c3-b080f7f320fc"
    Public Const EventsId As String = "c3000a26-a036-494a-b59c-7152db6263f7"

    ''' <summary>
    ''' Defaults to Neznámý so an object created through COM without data reports an unknown kind.
    ''' </summary>
    Private _DruhDokladu As EDruhDokladu = EDruhDokladu.Neznámý
    Public Property DruhDokladu As EDruhDokladu
        Get
            Return Me._DruhDokladu
        End Get
        Set (value As EDruhDokladu)
            Me._DruhDokladu = value
        End Set
    End Property

    ''' <summary>
    ''' Initialised to an empty string so a COM-created object returns an empty string here rather
    ''' than Nothing.
    ''' </summary>
    Private _CisloDokladu As String = ""
    Public ReadOnly Property CisloDokladu As String
        Get
            Return Me._CisloDokladu
        End Get
    End Property

    Private _PlatnostDo As Date
    Public ReadOnly Property PlatnostDo As Date
        Get
            Return Me._PlatnostDo
        End Get
    End Property

    ''' <summary>
    ''' The parameterless constructor allows COM creation and leaves the defaults above in place.
    ''' </summary>
    Sub New()
    End Sub

    Friend Sub New(doklad As RobNetDoklad)
        With doklad
            Me._DruhDokladu = DejEnumDruhDokladu(.DruhDokladu)
            Me._CisloDokladu = Funkce.NaString(.CisloDokladu)
            Me._PlatnostDo = Funkce.NaDatum(.PlatnostDo)
        End With
    End Sub

    ''' <summary>
    ''' Matches the code against nine known values: "P" gives Cestovní_pas and "OP" gives
    ''' Občanský_průkaz_bez_stroj_údaj. Any other value, including Nothing or an empty string, falls
    ''' through to Neznámý.
    ''' </summary>
    Private Function DejEnumDruhDokladu(druhDokladu As String) As EDruhDokladu
        Select Case druhDokladu
            Case "ID"
                Return EDruhDokladu.Občanský_průkaz
            Case "P"
                Return EDruhDokladu.Cestovní_pas
            Case "IR"
                Return EDruhDokladu.Povolení_pobytu
            Case "VS"
                Return EDruhDokladu.Vízový_štítek
            Case "PS"
                Return EDruhDokladu.Pobytový_štítek
            Case "OP"
                Return EDruhDokladu.Občanský_průkaz_bez_stroj_údaj
            Case "CA"
                Return EDruhDokladu.Cestovní_průkaz
            Case "IX"
                Return EDruhDokladu.Povolení_pobytu_knížka
            Case "IE"
                Return EDruhDokladu.Potvrzení_o_přechodném_pobytu
            Case Else
                Return EDruhDokladu.Neznámý
        End Select
    End Function

End Class

Friend Class RobDokladList

    Friend Shared Function DejPoleDokladu(
                        ByVal PoleDokladu() As RobNetDoklad) As RobDoklad()

        ' Starting with a zero-length array means a Nothing input yields an empty array, not
        ' Nothing.
        Dim pole(-1) As RobDoklad
        Dim i As Integer

        If PoleDokladu IsNot Nothing Then
            ' Sized to the input length, so each index holds the object built from the source
            ' document at the same index.
            ReDim pole(PoleDokladu.Length - 1)

            For i = 0 To PoleDokladu.Length - 1
                pole(i) = New RobDoklad(PoleDokladu(i))
            Next i
        End If

        Return pole

    End Function

End Class

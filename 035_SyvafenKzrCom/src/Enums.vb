' Collects the enumerations shared by the COM-visible classes, exposed as nested types of a
' ComClass so COM clients can see their names and numeric values. Most enums start at zero, and in
' the personal-data enums the zero member means not stated. The register list starts at one, and
' the document kinds run from zero with a separate 99 for unknown.
Option Explicit On

<ComClass(Enums.ClassId, Enums.InterfaceId, Enums.EventsId)> _
Public Class Enums

#Region "COM GUIDs"
    Public Const ClassId As String = "a0b03bab-a853-4626-8ed2-87f419b5476b"
    Public Const InterfaceId As String = "a48ccaab-7890-4a17-a759-2f217e8839fc"
    Public Const EventsId As String = "1615ad3b-ce9d-4cf8-8ecb-ed7a397c70b7"
#End Region

    ''' <summary>
    ''' COM registration of a ComClass needs a public parameterless constructor; the class itself
    ''' holds no state.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub

    Public Enum EPriznakVyuziti As Integer
        Vyuziti = 0
        Poskytnuti
    End Enum

    Public Enum EStav As Integer
        OK = 0
        ChybaData
        ChybaAutorizace
        ChybaLogovani
        ChybaWeboveSluzby
    End Enum

    ''' <summary>
    ''' Numbered explicitly from 1, so 0 is not a valid register and a default-initialised field of
    ''' this type matches no member.
    ''' </summary>
    Public Enum ERegistr As Integer
        ROB = 1
        ROS = 2
        RUIAN = 3
        RPP = 4
    End Enum

    Public Enum ETypPristupu As Integer
        Cteni
        Zapis
    End Enum

    Public Enum EOmezeniSvepravnosti As Short
        neuvedeno = 0
        ano
        ne
    End Enum

    Public Enum EPohlavi As Short
        neuvedeno = 0
        muž
        žena
    End Enum

    Public Enum ERodinnyStavPartnerstvi As Short
        neuvedeno = 0
        svobodný_svobodná
        ženatý_vdaná
        rozvedený_rozvedená
        zaniklé_manželsetví
        vdovec_vdova
        registovane_partnerství
        zaniklé_reg_partnerství_rozhodnutím
        zaniklé_reg_partnerství
        zaniklé_reg_partnerství_smrtí
        odloucený_odloucená
        partnerství
        zaniklé_partnerství
    End Enum

#Region "Dokumenty"
    Public Enum EDruhDokladu As Short
        Občanský_průkaz
        Cestovní_pas
        Povolení_pobytu
        Vízový_štítek
        Pobytový_štítek
        Občanský_průkaz_bez_stroj_údaj
        Cestovní_průkaz
        Povolení_pobytu_knížka
        Potvrzení_o_přechodném_pobytu
        Neznámý = 99
    End Enum

#End Region
End Class

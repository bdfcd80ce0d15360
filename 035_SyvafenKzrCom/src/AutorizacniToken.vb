' Exposes an srIdm authorization token to COM as read-only values and lets a client test single
' permissions in it. The Friend constructor copies the service token's fields and casts its
' Registr and StavAutorizace to the nested ERegistr and EStavAutorizace enums by numeric value.
' DejOpravneniRob then reads VycetAtributu as a bit set whose bits are named by EOpravneniROB.
Imports Syvafen.KzrCom.srIdm

<ComClass(AutorizacniToken.ClassId, AutorizacniToken.InterfaceId, AutorizacniToken.EventsId)> _
Public Class AutorizacniToken
    Public Const ClassId As String = "aa41256f-26ad-4c4b-ab45-fb40bca5ca44"
    Public Const InterfaceId As String = "f94cf5ae-ee9b-4e37-9356-752847150546"
    Public Const EventsId As String = "5277b973-eef3-4840-b869-9bd7465fa63a"

    Public Sub New()

    End Sub

    ''' <summary>
    ''' at must be an instance; there is no Nothing check, so reading its first member throws
    ''' NullReferenceException when it is Nothing.
    ''' </summary>
    Friend Sub New(at As srIdm.AutorizacniToken)

        With (at)
            _DuvodUcelPristupu = .DuvodUcelPristupu
            _KodAgenda = .KodAgenda
            _KodCinnosti = .KodCinnosti
            _NazevAgendovaRole = .NazevAgendovaRole
            _PopisStavu = .PopisStavu
            ' CType keeps the underlying number, so a service value outside 1 to 4 becomes an
            ' ERegistr with no named member instead of failing. The same holds for StavAutorizace
            ' outside 1 to 3.
            _Registr = CType(.Registr, AutorizacniToken.ERegistr)
            _StavAutorizace = CType(.StavAutorizace, AutorizacniToken.EStavAutorizace)
            _VycetAtributu = .VycetAtributu
        End With

    End Sub


    ''' <summary>
    ''' Bit set of permitted attributes, in which each bit matches one EOpravneniROB member.
    ''' </summary>
    Private _VycetAtributu As Integer
    Public ReadOnly Property VycetAtributu As Integer
        Get
            Return _VycetAtributu
        End Get
    End Property

    Private _PopisStavu As String
    Public ReadOnly Property PopisStavu As String
        Get
            Return _PopisStavu
        End Get
    End Property

    Private _StavAutorizace As EStavAutorizace
    Public ReadOnly Property StavAutorizace As EStavAutorizace
        Get
            Return _StavAutorizace
        End Get
    End Property

    Private _Registr As ERegistr
    Public ReadOnly Property Registr As ERegistr
        Get
            Return _Registr
        End Get
    End Property

    Private _KodAgenda As String
    Public ReadOnly Property KodAgenda As String
        Get
            Return _KodAgenda
        End Get
    End Property

    Private _KodCinnosti As String
    Public ReadOnly Property KodCinnosti As String
        Get
            Return _KodCinnosti
        End Get
    End Property

    Private _NazevAgendovaRole As String
    Public ReadOnly Property NazevAgendovaRole As String
        Get
            Return _NazevAgendovaRole
        End Get
    End Property

    Private _DuvodUcelPristupu As String
    Public ReadOnly Property DuvodUcelPristupu As String
        Get
            Return _DuvodUcelPristupu
        End Get
    End Property


    ''' <summary>
    ''' Tests with a bitwise And. With VycetAtributu = 18 (Prijmeni 2 plus Jmeno 16), asking for
    ''' Jmeno gives 18 And 16 = 16, which is greater than 0, so True. Asking for Aifo gives 18 And 1
    ''' = 0, so False. Passing several flags combined returns True when any one of them is set, not
    ''' only when all are.
    ''' </summary>
    Public Function DejOpravneniRob(opravneni As AutorizacniToken.EOpravneniROB) As Boolean
        Return ((VycetAtributu And opravneni) > 0)
    End Function


    Public Enum ERegistr
        ROB = 1
        ROS = 2
        RUIAN = 3
        RPP = 4
    End Enum

    Public Enum EStavAutorizace
        OK = 1
        OpravneniNenalezeno = 2
        NepristupnaAplikaceProAIS = 3
    End Enum


    ''' <summary>
    ''' Each of the 26 members is a distinct power of two from 1 to 33554432, so members can be
    ''' combined with Or and tested one bit at a time by DejOpravneniRob.
    ''' </summary>
    Public Enum EOpravneniROB
        Aifo = 1
        Prijmeni = 2
        TypOsoby = 4
        Editor = 8
        Jmeno = 16
        AdresaPobytu = 32
        DorucovaciAdresa = 64
        DatumNarozeni = 128
        MistoNarozeni = 256
        DatumUmrti = 512
        DatumPravniMociUmrti = 1024
        MistoUmrti = 2048
        DatovaSchrankaROB = 4096
        Bok = 8192
        Doklad = 16384
        Znepristupneni = 32768
        VyuzitiPoskytnuti = 65536
        Obcanstvi = 131072
        AdresaUradu = 262144
        RodnePrijmeni = 524288
        Pohlavi = 1048576
        RodinnyStavPartnerstvi = 2097152
        OmezeniSvepravnosti = 4194304
        Telefon = 8388608
        Email = 16777216
        Certifikat = 33554432
    End Enum

End Class

Imports Syvafen.KzrCom.srKzr
''' <summary>
''' Residence address of a person in AISEO, converted to strings for COM.
''' </summary>
<ComClass(AiseoAdresa.ClassId, AiseoAdresa.InterfaceId, AiseoAdresa.EventsId)> _
Public Class AiseoAdresa

    Public Const ClassId As String = "475A50B0-7655-45B0-885D-29C2326BB47E"
    Public Const InterfaceId As String = "6DDC46EA-B42B-4B73-8F84-B202E2C24FC7"
    Public Const EventsId As String = "4A35DDC7-ADF3-42CD-A5DD-89CD974696B8"

    Public Sub New()
    End Sub
    'pro testovací účely
    Public Sub New(aTest As String)
        _ObecTxt = "Olomouc"
        _OkresTxt = "Olomouc"
        _UliceTxt = "Horní náměstí"
        _CisDomu = "583"
        _PSC = "77900"
        _TypPobytuTxt = "Platný TP"
    End Sub

    ''' <summary>
    ''' With Nothing, every property returns Nothing.
    ''' </summary>
    Friend Sub New(adresa As AiseoNETAdresa)
        If Not adresa Is Nothing Then
            With (adresa)
                _AdrStatutKod = Funkce.NaString(.AdrStatutKod)
                _AdrStatutTxt = Funkce.NaString(.AdrStatutTxt)
                _CObecKod = Funkce.NaString(.CObecKod)
                _CObecKodCSU = Funkce.NaString(.CObecKodCSU)
                _CObecTxt = Funkce.NaString(.CObecTxt)
                _CisDomu = Funkce.NaString(.CisDomu)
                _CisDomuDruh = Funkce.NaString(.CisDomuDruh)
                _CisO = Funkce.NaString(.CisO)
                _CisOZnak = Funkce.NaString(.CisOZnak)
                _MCObecKod = Funkce.NaString(.MCObecKod)
                _MCObecKodCSU = Funkce.NaString(.MCObecKodCSU)
                _MCObecTxt = Funkce.NaString(.MCObecTxt)
                _ObecKod = Funkce.NaString(.ObecKod)
                _ObecKodCSU = Funkce.NaString(.ObecKodCSU)
                _ObecTxt = Funkce.NaString(.ObecTxt)
                _OkresKod = Funkce.NaString(.OkresKod)
                _OkresKodCSU = Funkce.NaString(.OkresKodCSU)
                _OkresTxt = Funkce.NaString(.OkresTxt)
                _PSC = Funkce.NaString(.PSC)
                _SpObecKod = Funkce.NaString(.SpObecKod)
                _SpObecKodCSU = Funkce.NaString(.SpObecKodCSU)
                _SpObecTxt = Funkce.NaString(.SpObecTxt)
                _TypPobytuKod = Funkce.NaString(.TypPobytuKod)
                _TypPobytuOd = Funkce.NaString(.TypPobytuOd)
                _TypPobytuTxt = Funkce.NaString(.TypPobytuTxt)
                _UliceKod = Funkce.NaString(.UliceKod)
                _UliceTxt = Funkce.NaString(.UliceTxt)
            End With
        End If
    End Sub

    Private _AdrStatutKod As String
    Public ReadOnly Property AdrStatutKod As String
        Get
            Return _AdrStatutKod
        End Get
    End Property

    Private _AdrStatutTxt As String
    Public ReadOnly Property AdrStatutTxt As String
        Get
            Return _AdrStatutTxt
        End Get
    End Property

    Private _CObecKod As String
    Public ReadOnly Property CObecKod As String
        Get
            Return _CObecKod
        End Get
    End Property

    Private _CObecKodCSU As String
    Public ReadOnly Property CObecKodCSU As String
        Get
            Return _CObecKodCSU
        End Get
    End Property

    Private _CObecTxt As String
    Public ReadOnly Property CObecTxt As String
        Get
            Return _CObecTxt
        End Get
    End Property

    Private _CisDomu As String
    Public ReadOnly Property CisDomu As String
        Get
            Return _CisDomu
        End Get
    End Property

    Private _CisDomuDruh As String
    Public ReadOnly Property CisDomuDruh As String
        Get
            Return _CisDomuDruh
        End Get
    End Property

    Private _CisO As String
    Public ReadOnly Property CisO As String
        Get
            Return _CisO
        End Get
    End Property

    Private _CisOZnak As String
    Public ReadOnly Property CisOZnak As String
        Get
            Return _CisOZnak
        End Get
    End Property

    Private _MCObecKod As String
    Public ReadOnly Property MCObecKod As String
        Get
            Return _MCObecKod
        End Get
    End Property

    Private _MCObecKodCSU As String
    Public ReadOnly Property MCObecKodCSU As String
        Get
            Return _MCObecKodCSU
        End Get
    End Property

    Private _MCObecTxt As String
    Public ReadOnly Property MCObecTxt As String
        Get
            Return _MCObecTxt
        End Get
    End Property

    Private _ObecKod As String
    Public ReadOnly Property ObecKod As String
        Get
            Return _ObecKod
        End Get
    End Property

    Private _ObecKodCSU As String
    Public ReadOnly Property ObecKodCSU As String
        Get
            Return _ObecKodCSU
        End Get
    End Property

    Private _ObecTxt As String
    Public ReadOnly Property ObecTxt As String
        Get
            Return _ObecTxt
        End Get
    End Property

    Private _OkresKod As String
    Public ReadOnly Property OkresKod As String
        Get
            Return _OkresKod
        End Get
    End Property

    Private _OkresKodCSU As String
    Public ReadOnly Property OkresKodCSU As String
        Get
            Return _OkresKodCSU
        End Get
    End Property

    Private _OkresTxt As String
    Public ReadOnly Property OkresTxt As String
        Get
            Return _OkresTxt
        End Get
    End Property

    Private _PSC As String
    Public ReadOnly Property PSC As String
        Get
            Return _PSC
        End Get
    End Property

    Private _SpObecKod As String
    Public ReadOnly Property SpObecKod As String
        Get
            Return _SpObecKod
        End Get
    End Property

    Private _SpObecKodCSU As String
    Public ReadOnly Property SpObecKodCSU As String
        Get
            Return _SpObecKodCSU
        End Get
    End Property

    Private _SpObecTxt As String
    Public ReadOnly Property SpObecTxt As String
        Get
            Return _SpObecTxt
        End Get
    End Property

    Private _TypPobytuKod As String
    Public ReadOnly Property TypPobytuKod As String
        Get
            Return _TypPobytuKod
        End Get
    End Property

    Private _TypPobytuOd As String
    Public ReadOnly Property TypPobytuOd As String
        Get
            Return _TypPobytuOd
        End Get
    End Property

    Private _TypPobytuTxt As String
    Public ReadOnly Property TypPobytuTxt As String
        Get
            Return _TypPobytuTxt
        End Get
    End Property

    Private _UliceKod As String
    Public ReadOnly Property UliceKod As String
        Get
            Return _UliceKod
        End Get
    End Property

    Private _UliceTxt As String
    Public ReadOnly Property UliceTxt As String
        Get
            Return _UliceTxt
        End Get
    End Property
End Class

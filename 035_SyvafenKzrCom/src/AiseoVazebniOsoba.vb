' Wraps one related person from the srKzr service as a read-only COM object: Aifo, names,
' RodneCislo, DatumNarozeni and two address objects. The Friend constructor converts each service
' value through a Funkce helper and hands the address parts to AiseoAdresa and
' AiseoDorucovaciAdresa, which build their own wrappers. A public constructor fills fixed values
' chosen by a key string, and AiseoPartMan calls it with "Partner".
Imports Syvafen.KzrCom.srKzr
<ComClass(AiseoVazebniOsoba.ClassId, AiseoVazebniOsoba.InterfaceId, AiseoVazebniOsoba.EventsId)> _
Public Class AiseoVazebniOsoba

    Public Const ClassId As String = "C5F39D12-482D-4264-97C7-D857306DCA70"
    Public Const InterfaceId As String = "1F2DD86F-C181-4257-BDB6-7814EEE1EA1F"
    Public Const EventsId As String = "37D545E7-FA98-4E7F-B43A-B409527C78F0"


    Public Sub New()
    End Sub
    'pro testovací účely
    Public Sub New(aTest As String)
        ' Only the exact strings "Matka", "Otec" and "Partner" set the personal fields. Any other
        ' value leaves them Nothing and leaves DatumNarozeni at the default of Date.
        If aTest = "Matka" Then
            _DatumNarozeni = Funkce.NaDatum(CDate("01.01.1940"))
            _Jmeno = "TestMatka"
            _Prijmeni = "TestovacíMatka"
            _RodneCislo = "405101054"
            _RodnePrijmeni = "TestovaciMatka"
        ElseIf aTest = "Otec" Then
            _DatumNarozeni = Funkce.NaDatum(CDate("01.01.1938"))
            _Jmeno = "TestOtec"
            _Prijmeni = "TestovacíOtec"
            _RodneCislo = "380101054"
            _RodnePrijmeni = "TestovaciOtec"
        ElseIf aTest = "Partner" Then
            _DatumNarozeni = Funkce.NaDatum(CDate("01.01.1972"))
            _Jmeno = "TestŽena"
            _Prijmeni = "TestovacíŽena"
            _RodneCislo = "7201010344"
            _RodnePrijmeni = "TestovaciŽena"
        End If
        ' Runs for every aTest value, including unmatched ones, so both address wrappers receive
        ' the same key.
        _AdresaPobytuObj = New AiseoAdresa(aTest)
        _AdresaDorucovaciObj = New AiseoDorucovaciAdresa(aTest)
    End Sub

    ''' <summary>
    ''' A Nothing osoba leaves every field at its default, and both address objects stay Nothing.
    ''' Otherwise Funkce.GuidNaString turns Aifo into a string, and the two addresses are wrapped
    ''' even when the service returns Nothing for them.
    ''' </summary>
    Friend Sub New(osoba As AiseoNETVazebniOsoba)
        If Not osoba Is Nothing Then
            With (osoba)
                _Aifo = Funkce.GuidNaString(.Aifo)
                _DatumNarozeni = Funkce.NaDatum(.DatumNarozeni)
                _Jmeno = Funkce.NaString(.Jmeno)
                _Prijmeni = Funkce.NaString(.Prijmeni)
                _RodneCislo = Funkce.NaString(.RodneCislo)
                _RodnePrijmeni = Funkce.NaString(.RodnePrijmeni)
                _AdresaPobytuObj = New AiseoAdresa(.AdresaPobytu)
                _AdresaDorucovaciObj = New AiseoDorucovaciAdresa(.DorucovaciAdresa)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Set only by the service constructor; the other two constructors leave it Nothing.
    ''' </summary>
    Private _Aifo As String
    Public ReadOnly Property Aifo As String
        Get
            Return _Aifo
        End Get
    End Property

    Private _DatumNarozeni As Date
    Public ReadOnly Property DatumNarozeni As Date
        Get
            Return _DatumNarozeni
        End Get
    End Property

    Private _Jmeno As String
    Public ReadOnly Property Jmeno As String
        Get
            Return _Jmeno
        End Get
    End Property

    Private _Prijmeni As String
    Public ReadOnly Property Prijmeni As String
        Get
            Return _Prijmeni
        End Get
    End Property

    Private _RodneCislo As String
    Public ReadOnly Property RodneCislo As String
        Get
            Return _RodneCislo
        End Get
    End Property

    Private _RodnePrijmeni As String
    Public ReadOnly Property RodnePrijmeni As String
        Get
            Return _RodnePrijmeni
        End Get
    End Property

    Private _AdresaPobytuObj As AiseoAdresa
    Public ReadOnly Property AdresaPobytuObj As AiseoAdresa
        Get
            Return _AdresaPobytuObj
        End Get
    End Property


    Private _AdresaDorucovaciObj As AiseoDorucovaciAdresa
    Public ReadOnly Property AdresaDorucovaciObj As AiseoDorucovaciAdresa
        Get
            Return _AdresaDorucovaciObj
        End Get
    End Property
End Class

Imports Syvafen.KzrCom.srKzr
''' <summary>
''' Child of a person in AISEO, with its addresses and place of birth wrapped for COM.
''' </summary>
<ComClass(AiseoDite.ClassId, AiseoDite.InterfaceId, AiseoDite.EventsId)> _
Public Class AiseoDite

    Public Const ClassId As String = "B83F53D5-1F78-45F4-B7DC-8678545CD570"
    Public Const InterfaceId As String = "17437885-FB44-4531-AC4E-AD5BA1A969B7"
    Public Const EventsId As String = "F550C3E4-F3E4-48EE-AFAC-AA1E80DD42E3"

    Public Sub New()
    End Sub
    'pro testovací účely
    Public Sub New(aTest As String)
        _DatumNarozeni = Funkce.NaDatum(CDate("01.01.2000"))
        _Jmeno = "TestDítě"
        _Prijmeni = aTest
        _AdresaObj = New AiseoAdresa(aTest)
        _MistoNarozeniObj = New AiseoMistoNarozeniUmrti(aTest)
    End Sub

    ''' <summary>
    ''' With Nothing, every property returns Nothing.
    ''' </summary>
    Friend Sub New(dite As AiseoNETDite)
        If Not dite Is Nothing Then
            With (dite)
                _Aifo = Funkce.GuidNaString(.Aifo)
                _DatumNarozeni = Funkce.NaDatum(.DatumNarozeni)
                _Jmeno = Funkce.NaString(.Jmeno)
                _Prijmeni = Funkce.NaString(.Prijmeni)
                _RodneCislo = Funkce.NaString(.RodneCislo)
                _RodnePrijmeni = Funkce.NaString(.RodnePrijmeni)
                _AdresaObj = New AiseoAdresa(.Adresa)
                _AdresaDorucovaciObj = New AiseoDorucovaciAdresa(.DorucovaciAdresa)
                _MistoNarozeniObj = New AiseoMistoNarozeniUmrti(.MistoNarozeni)
            End With
        End If
    End Sub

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

    Private _AdresaObj As AiseoAdresa
    Public ReadOnly Property AdresaObj As AiseoAdresa
        Get
            Return _AdresaObj
        End Get
    End Property

    Private _AdresaDorucovaciObj As AiseoDorucovaciAdresa
    Public ReadOnly Property AdresaDorucovaciObj As AiseoDorucovaciAdresa
        Get
            Return _AdresaDorucovaciObj
        End Get
    End Property

    Private _MistoNarozeniObj As AiseoMistoNarozeniUmrti
    Public ReadOnly Property MistoNarozeniObj As AiseoMistoNarozeniUmrti
        Get
            Return _MistoNarozeniObj
        End Get
    End Property
End Class

''' <summary>
''' Friend helper that converts a whole service array of children in one call.
''' </summary>
Friend Class AiseoDiteList

    ''' <summary>
    ''' A Nothing input gives an empty array, never Nothing; a Nothing element gives an empty child.
    ''' </summary>
    Friend Shared Function DejPoleDeti(poleDeti As AiseoNETDite()) As AiseoDite()
        Dim navrat(-1) As AiseoDite
        If Not poleDeti Is Nothing Then
            ReDim navrat(poleDeti.Length - 1)
            For i As Integer = 0 To poleDeti.Length - 1
                navrat(i) = New AiseoDite(poleDeti(i))
            Next
        End If
        Return navrat
    End Function

    'pro testovací účely
    Friend Shared Function DejPoleDeti(aTest As String) As AiseoDite()
        Return New AiseoDite() {New AiseoDite(aTest)}
    End Function
End Class

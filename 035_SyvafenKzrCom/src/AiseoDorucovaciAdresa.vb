Imports Syvafen.KzrCom.srKzr
''' <summary>
''' Delivery address of a person in AISEO for COM: the text form and, where the register gives it,
''' the structured RUIAN address.
''' </summary>
<ComClass(AiseoDorucovaciAdresa.ClassId, AiseoDorucovaciAdresa.InterfaceId, AiseoDorucovaciAdresa.EventsId)> _
Public Class AiseoDorucovaciAdresa

    Public Const ClassId As String = "D5EDBBFD-EEF6-49FD-82EE-83DAEEF1A961"
    Public Const InterfaceId As String = "E60A2901-0039-4F48-98D5-F30CC0AD6819"
    Public Const EventsId As String = "001284CA-EEBC-4130-8533-EA4757D8B02E"

    Public Sub New()
    End Sub
    'pro testovací účely
    Public Sub New(aTest As String)
        _DorucovaciAdresa = "Horní náměstí 583, 77900 Olomouc"
    End Sub

    ''' <summary>
    ''' With Nothing, every property returns Nothing.
    ''' </summary>
    Friend Sub New(adresa As AiseoNETDorucovaciAdresa)
        If Not adresa Is Nothing Then
            With (adresa)
                _DorucovaciAdresa = Funkce.NaString(.DorucovaciAdresa)
                _DorucovaciAdresaDo = Funkce.NaString(.DorucovaciAdresaDo)
                _DorucovaciAdresaOd = Funkce.NaString(.DorucovaciAdresaOd)
                _DorucovaciAdresaTyp = Funkce.NaString(.DorucovaciAdresaTyp)
                If .DorucovaciStrukturovana IsNot Nothing Then
                    _DorucovaciStrukturovanaObj = New RuianAdresa(.DorucovaciStrukturovana)
                End If
            End With
        End If
    End Sub

    Private _DorucovaciAdresa As String
    Public ReadOnly Property DorucovaciAdresa As String
        Get
            Return _DorucovaciAdresa
        End Get
    End Property

    Private _DorucovaciAdresaDo As String
    Public ReadOnly Property DorucovaciAdresaDo As String
        Get
            Return _DorucovaciAdresaDo
        End Get
    End Property

    Private _DorucovaciAdresaOd As String
    Public ReadOnly Property DorucovaciAdresaOd As String
        Get
            Return _DorucovaciAdresaOd
        End Get
    End Property

    Private _DorucovaciAdresaTyp As String
    Public ReadOnly Property DorucovaciAdresaTyp As String
        Get
            Return _DorucovaciAdresaTyp
        End Get
    End Property

    Private _DorucovaciStrukturovanaObj As RuianAdresa
    Public ReadOnly Property DorucovaciStrukturovanaObj As RuianAdresa
        Get
            Return _DorucovaciStrukturovanaObj
        End Get
    End Property
End Class

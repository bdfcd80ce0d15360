' Holds one line of a RozpoctoveOpatreniFx, linked to it by IdRozpoctoveOpatreniFx, and turns it
' into the line type of the WsRisre or WsRisre031 web-service classes. All values are fixed by the
' constructor and exposed only through read-only properties. Both converters map the same fields
' the same way. Eds, NarokDruh, Text and Ucel are optional: when they are Nothing, the whole
' target member is set to Nothing. The other fields are assigned whatever they hold. The
' converters differ only in object creation: the WsRisre variant writes into members the new
' object already has, while the WsRisre031 variant creates each member object before setting its
' Value.
Imports System
Imports System.ComponentModel
Imports System.Data.OleDb

Imports Syvafen.Fenix.SpolecneKlient
Imports Syvafen.Fenix.UcetnictviStatuPrenosy.Bussines

''' <summary>
''' No setters exist, so a line cannot change after construction; to change a value, build a new
''' instance.
''' </summary>
Public Class RozpoctoveOpatreniPolozkaFx
    Private _IdRozpoctoveOpatreniPolozkaFx As Integer
    Private _IdRozpoctoveOpatreniFx As Integer
    Private _CisloRadku As Short
    Private _FinancniMisto As String
    Private _Paragraf As String
    Private _Polozka As String
    Private _Zdroj As String
    Private _Pvs As String
    Private _Ucel As String
    Private _Eds As String
    Private _KodMeny As String
    ''' <summary>
    ''' Amount kept as Decimal, so it is passed to the web-service types without floating-point
    ''' rounding.
    ''' </summary>
    Private _Castka As Decimal
    Private _Text As String
    Private _RozpocetDruh As String
    Private _NarokDruh As String


    ''' <summary>
    ''' Copies every argument as given, with no checks: Nothing strings stay Nothing, and that is
    ''' what decides whether the converters fill or drop the optional members.
    ''' </summary>
    Public Sub New( _
        ByVal IdRozpoctoveOpatreniPolozkaFx As Integer, _
        ByVal IdRozpoctoveOpatreniFx As Integer, _
        ByVal CisloRadku As Short, _
        ByVal FinancniMisto As String, _
        ByVal Paragraf As String, _
        ByVal Polozka As String, _
        ByVal Zdroj As String, _
        ByVal Pvs As String, _
        ByVal Ucel As String, _
        ByVal Eds As String, _
        ByVal KodMeny As String, _
        ByVal Castka As Decimal, _
        ByVal Text As String, _
        ByVal RozpocetDruh As String, _
        ByVal NarokDruh As String _
        )



        Me._IdRozpoctoveOpatreniPolozkaFx = IdRozpoctoveOpatreniPolozkaFx
        Me._IdRozpoctoveOpatreniFx = IdRozpoctoveOpatreniFx
        Me._CisloRadku = CisloRadku
        Me._FinancniMisto = FinancniMisto
        Me._Paragraf = Paragraf
        Me._Polozka = Polozka
        Me._Zdroj = Zdroj
        Me._Pvs = Pvs
        Me._Ucel = Ucel
        Me._Eds = Eds
        Me._KodMeny = KodMeny
        Me._Castka = Castka
        Me._Text = Text
        Me._RozpocetDruh = RozpocetDruh
        Me._NarokDruh = NarokDruh

    End Sub


    ReadOnly Property IdRozpoctoveOpatreniPolozkaFx() As Integer
        Get
            Return Me._IdRozpoctoveOpatreniPolozkaFx
        End Get
    End Property

    ReadOnly Property IdRozpoctoveOpatreniFx() As Integer
        Get
            Return Me._IdRozpoctoveOpatreniFx
        End Get
    End Property

    ReadOnly Property CisloRadku() As Short
        Get
            Return Me._CisloRadku
        End Get
    End Property

    ReadOnly Property FinancniMisto() As String
        Get
            Return Me._FinancniMisto
        End Get
    End Property

    ReadOnly Property Paragraf() As String
        Get
            Return Me._Paragraf
        End Get
    End Property

    ReadOnly Property Polozka() As String
        Get
            Return Me._Polozka
        End Get
    End Property

    ReadOnly Property Zdroj() As String
        Get
            Return Me._Zdroj
        End Get
    End Property

    ReadOnly Property Pvs() As String
        Get
            Return Me._Pvs
        End Get
    End Property

    ReadOnly Property Ucel() As String
        Get
            Return Me._Ucel
        End Get
    End Property

    ReadOnly Property Eds() As String
        Get
            Return Me._Eds
        End Get
    End Property

    ReadOnly Property KodMeny() As String
        Get
            Return Me._KodMeny
        End Get
    End Property

    ReadOnly Property Castka() As Decimal
        Get
            Return Me._Castka
        End Get
    End Property

    ReadOnly Property Text() As String
        Get
            Return Me._Text
        End Get
    End Property

    ReadOnly Property RozpocetDruh() As String
        Get
            Return Me._RozpocetDruh
        End Get
    End Property

    ReadOnly Property NarokDruh() As String
        Get
            Return Me._NarokDruh
        End Get
    End Property


    ''' <summary>
    ''' Writes .Value straight into members of a freshly created
    ''' WsRisre.RozpoctoveOpatreniPolozkaType without creating them first, so it depends on that
    ''' type's constructor having created Castka, Cislo and the other members.
    ''' </summary>
    Function DejPolozkuRozpoctovehoOpatreniRis() As WsRisre.RozpoctoveOpatreniPolozkaType

        Dim polozkaRis As New WsRisre.RozpoctoveOpatreniPolozkaType
        With polozkaRis
            .Castka.Value = Castka
            ' The line number is sent as text, e.g. CisloRadku 3 becomes "3".
            .Cislo.Value = CisloRadku.ToString()

            ' For a missing optional value the whole member object is replaced by Nothing, rather
            ' than left in place with an empty Value.
            If Eds Is Nothing Then
                .EdsSmvsAkce = Nothing
            Else
                .EdsSmvsAkce.Value = Eds
            End If


            ' Required fields such as FinancniMisto, Paragraf, Polozka, RozpocetDruh, Pvs and
            ' Zdroj get no Nothing check; a Nothing here is written into Value as it is.
            .MistoFinancni.Value = FinancniMisto

            If NarokDruh Is Nothing Then
                .NarokDruh = Nothing
            Else
                .NarokDruh.Value = NarokDruh
            End If

            .Paragraf.Value = Paragraf
            .PolozkaRozpoctova.Value = Polozka
            .RozpocetDruh.Value = RozpocetDruh
            .StrukturaPrijmovaVydajova.Value = Pvs

            If Text Is Nothing Then
                .Text = Nothing
            Else
                .Text.Value = Text
            End If

            If Ucel Is Nothing Then
                .Ucel = Nothing
            Else
                .Ucel.Value = Ucel
            End If

            .Zdroj.Value = Zdroj

        End With

        Return polozkaRis

    End Function

    ''' <summary>
    ''' Same mapping and same Nothing rules as DejPolozkuRozpoctovehoOpatreniRis, but every member
    ''' object is created with New first, so nothing depends on what the WsRisre031 constructor
    ''' fills in.
    ''' </summary>
    Function DejPolozkuRozpoctovehoOpatreniRis031() As WsRisre031.RozpoctoveOpatreniPolozkaType

        Dim polozkaRis As New WsRisre031.RozpoctoveOpatreniPolozkaType
        With polozkaRis
            .Castka = New WsRisre031.CastkaType
            .Castka.Value = Castka
            .Cislo = New WsRisre031.RozpoctoveOpatreniPolozkaCisloType
            .Cislo.Value = CisloRadku.ToString()

            If Eds Is Nothing Then
                .EdsSmvsAkce = Nothing
            Else
                ' Only a present optional value gets a member object; EdsSmvsAkce1Type and
                ' Ucel1Type are the member types of the WsRisre031 classes, used as they stand.
                .EdsSmvsAkce = New WsRisre031.EdsSmvsAkce1Type
                .EdsSmvsAkce.Value = Eds
            End If


            .MistoFinancni = New WsRisre031.MistoFinancniType
            .MistoFinancni.Value = FinancniMisto

            If NarokDruh Is Nothing Then
                .NarokDruh = Nothing
            Else
                .NarokDruh = New WsRisre031.NarokDruhType
                .NarokDruh.Value = NarokDruh
            End If

            .Paragraf = New WsRisre031.ParagrafType
            .Paragraf.Value = Paragraf

            .PolozkaRozpoctova = New WsRisre031.PolozkaRozpoctovaType
            .PolozkaRozpoctova.Value = Polozka

            .RozpocetDruh = New WsRisre031.RozpocetDruhType
            .RozpocetDruh.Value = RozpocetDruh

            .StrukturaPrijmovaVydajova = New WsRisre031.StrukturaPrijmovaVydajovaType
            .StrukturaPrijmovaVydajova.Value = Pvs

            If Text Is Nothing Then
                .Text = Nothing
            Else
                .Text = New WsRisre031.RozpoctoveOpatreniPolozkaTextType
                .Text.Value = Text
            End If

            If Ucel Is Nothing Then
                .Ucel = Nothing
            Else
                .Ucel = New WsRisre031.Ucel1Type
                .Ucel.Value = Ucel
            End If

            .Zdroj = New WsRisre031.ZdrojType
            .Zdroj.Value = Zdroj

        End With

        Return polozkaRis

    End Function


End Class

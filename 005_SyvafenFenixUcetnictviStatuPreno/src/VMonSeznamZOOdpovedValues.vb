' Holds one responsible-person row for a grid. The row is built from six plain values or from a
' SeznamZOOdpovedTypeRadek service row, and it ends up as four strings and two nullable dates. The
' six getters return the stored values unchanged, with no formatting or defaults.
' GetDataGridWiewColumnHeaderParams returns six column settings in property order, and only the
' two date columns get DATUM_FORMAT_CZECH.
Imports System.Windows.Forms
Imports Syvafen.Fenix.SpolecneKlient.DataGridColumnHeadersParams
Public Class VMonSeznamZOOdpovedValues
    Private _ZodpovednaOsoba As String
    Private _ZodpovednaOsobaTyp As String
    Private _ZodpovednaOsobaJmeno As String
    Private _Poznamka As String
    Private _PlatnostOd As Nullable(Of Date)
    Private _PlatnostDo As Nullable(Of Date)
    ''' <summary>
    ''' Stores the six arguments unchanged. Nothing here requires PlatnostOd to precede PlatnostDo,
    ''' and either may be Nothing.
    ''' </summary>
    Public Sub New(ZodpovednaOsoba As String, ZodpovednaOsobaTyp As String, ZodpovednaOsobaJmeno As String, Poznamka As String, PlatnostOd As Nullable(Of Date), PlatnostDo As Nullable(Of Date))
        _ZodpovednaOsoba = ZodpovednaOsoba
        _ZodpovednaOsobaTyp = ZodpovednaOsobaTyp
        _ZodpovednaOsobaJmeno = ZodpovednaOsobaJmeno
        _Poznamka = Poznamka
        _PlatnostOd = PlatnostOd
        _PlatnostDo = PlatnostDo
    End Sub
    ''' <summary>
    ''' A Nothing radek leaves every field Nothing. Otherwise each member is copied only if present,
    ''' and ZodpovednaOsoba is first cast to IdentifikatorType, which throws InvalidCastException on
    ''' another runtime type.
    ''' </summary>
    Public Sub New(ByVal radek As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.SeznamZOOdpovedTypeRadek)
        If Not radek Is Nothing Then
            If Not radek.ZodpovednaOsoba Is Nothing Then _ZodpovednaOsoba = CType(radek.ZodpovednaOsoba, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.IdentifikatorType).Value
            ' Read through ToString without a null check. This class has no Specified flag, so
            ' whatever text the value yields is shown as-is.
            _ZodpovednaOsobaTyp = radek.ZodpovednaOsobaTyp.ToString
            If Not radek.ZodpovednaOsobaJmeno Is Nothing Then _ZodpovednaOsobaJmeno = radek.ZodpovednaOsobaJmeno.Value
            If Not radek.Poznamka Is Nothing Then _Poznamka = radek.Poznamka.Value
            ' The Value of each date member goes straight into the nullable field without a cast.
            ' A missing member leaves the date Nothing, and the grid cell is then empty.
            If Not radek.PlatnostOd Is Nothing Then _PlatnostOd = radek.PlatnostOd.Value
            If Not radek.PlatnostDo Is Nothing Then _PlatnostDo = radek.PlatnostDo.Value
        End If
    End Sub
    Public ReadOnly Property ZodpovednaOsoba As String
        Get
            Return _ZodpovednaOsoba
        End Get
    End Property
    Public ReadOnly Property ZodpovednaOsobaTyp As String
        Get
            Return _ZodpovednaOsobaTyp
        End Get
    End Property
    Public ReadOnly Property ZodpovednaOsobaJmeno As String
        Get
            Return _ZodpovednaOsobaJmeno
        End Get
    End Property
    Public ReadOnly Property Poznamka As String
        Get
            Return _Poznamka
        End Get
    End Property
    Public ReadOnly Property PlatnostOd As Nullable(Of Date)
        Get
            Return _PlatnostOd
        End Get
    End Property
    Public ReadOnly Property PlatnostDo As Nullable(Of Date)
        Get
            Return _PlatnostDo
        End Get
    End Property
    Public Shared Function GetDataGridWiewColumnHeaderParams() As DataGridWiewColumnHeaderParams()
        ' Upper bound 5 gives six slots, indices 0 to 5, in the order ZodpovednaOsoba,
        ' ZodpovednaOsobaTyp, ZodpovednaOsobaJmeno, Poznamka, PlatnostOd, PlatnostDo. A new
        ' property needs a larger bound and a matching entry here.
        Dim params(5) As DataGridWiewColumnHeaderParams
        params(0) = New DataGridWiewColumnHeaderParams()
        params(0).Width = 100
        params(0).Alignment = DataGridViewContentAlignment.MiddleLeft
        params(0).HeaderText = "Zodpovědná osoba"
        params(0).Visible = True

        params(1) = New DataGridWiewColumnHeaderParams()
        params(1).Width = 100
        params(1).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(1).HeaderText = "Typ osoby"
        params(1).Visible = True

        params(2) = New DataGridWiewColumnHeaderParams()
        params(2).Width = 200
        params(2).Alignment = DataGridViewContentAlignment.MiddleLeft
        params(2).HeaderText = "Jméno osoby"
        params(2).Visible = True

        params(3) = New DataGridWiewColumnHeaderParams()
        params(3).Width = 200
        params(3).Alignment = DataGridViewContentAlignment.MiddleLeft
        params(3).HeaderText = "Poznámka"
        params(3).Visible = True

        params(4) = New DataGridWiewColumnHeaderParams()
        params(4).Width = 72
        params(4).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(4).HeaderText = "Platnost od"
        params(4).DefaultCellStyleFormat = DataGridViewParamSettings.DATUM_FORMAT_CZECH
        params(4).Visible = True

        params(5) = New DataGridWiewColumnHeaderParams()
        params(5).Width = 72
        params(5).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(5).HeaderText = "Platnost do"
        params(5).DefaultCellStyleFormat = DataGridViewParamSettings.DATUM_FORMAT_CZECH
        params(5).Visible = True

        Return params
    End Function
End Class

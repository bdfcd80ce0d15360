' Holds one row of the report list for a grid, with nine text or date values. The row comes either
' from nine plain arguments or from a SeznamVykazuOdpovedTypeRadek service row, whose wrapped
' members are unpacked one by one. Eight of the nine properties return the stored value unchanged.
' Ico is the exception and is turned into a number and formatted with ICO_FORMAT on every read.
' GetDataGridWiewColumnHeaderParams builds nine column settings in the same order as the
' properties: ZpravaId, TransactionId, TypDatoveZpravy, Ico, UcetniJednotkaNazev, ZodpovednaOsoba,
' VykazDatumPrijeti, VykazStav, StavId.
Imports System.Windows.Forms
Imports Syvafen.Fenix.SpolecneKlient.DataGridColumnHeadersParams
Public Class VMonSeznamVykazuOdpovedValues
    Private _ZpravaId As String
    Private _TransactionId As String
    Private _TypDatoveZpravy As String
    Private _Ico As String
    Private _UcetniJednotkaNazev As String
    Private _ZodpovednaOsoba As String
    Private _VykazDatumPrijeti As Nullable(Of Date)
    Private _VykazStav As String
    Private _StavId As String
    ''' <summary>
    ''' Keeps each argument as passed, including Nothing. The constructor does no parsing, so an Ico
    ''' that is not numeric only shows as 0 once the property is read.
    ''' </summary>
    Public Sub New(ZpravaId As String, TransactionId As String, TypDatoveZpravy As String, Ico As String, UcetniJednotkaNazev As String, ZodpovednaOsoba As String, VykazDatumPrijeti As Nullable(Of Date), VykazStav As String, StavId As String)
        _ZpravaId = ZpravaId
        _TransactionId = TransactionId
        _TypDatoveZpravy = TypDatoveZpravy
        _Ico = Ico
        _UcetniJednotkaNazev = UcetniJednotkaNazev
        _ZodpovednaOsoba = ZodpovednaOsoba
        _VykazDatumPrijeti = VykazDatumPrijeti
        _VykazStav = VykazStav
        _StavId = StavId
    End Sub
    ''' <summary>
    ''' Does nothing when radek is Nothing, so all nine fields stay Nothing. Each member is then
    ''' copied only if present. Identifier members go through CType to IdentifikatorType and
    ''' TypDatoveZpravy through KodType, and a member of another runtime type throws
    ''' InvalidCastException.
    ''' </summary>
    Public Sub New(ByVal radek As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.SeznamVykazuOdpovedTypeRadek)
        If Not radek Is Nothing Then
            If Not radek.ZpravaId Is Nothing Then _ZpravaId = CType(radek.ZpravaId, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.IdentifikatorType).Value
            If Not radek.TransactionId Is Nothing Then _TransactionId = CType(radek.TransactionId, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.IdentifikatorType).Value
            If Not radek.TypDatoveZpravy Is Nothing Then _TypDatoveZpravy = CType(radek.TypDatoveZpravy, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.KodType).Value
            If Not radek.IC Is Nothing Then _Ico = CType(radek.IC, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.IdentifikatorType).Value
            If Not radek.UcetniJednotkaNazev Is Nothing Then _UcetniJednotkaNazev = radek.UcetniJednotkaNazev.Value
            If Not radek.ZodpovednaOsoba Is Nothing Then _ZodpovednaOsoba = CType(radek.ZodpovednaOsoba, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.IdentifikatorType).Value
            ' Unlike the other members, this one is not cast. Its Value is assigned directly into
            ' the nullable date field.
            If Not radek.VykazDatumPrijeti Is Nothing Then _VykazDatumPrijeti = radek.VykazDatumPrijeti.Value
            If Not radek.VykazStav Is Nothing Then _VykazStav = CType(radek.VykazStav, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.IdentifikatorType).Value
            If Not radek.StavId Is Nothing Then _StavId = CType(radek.StavId, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.IdentifikatorType).Value
        End If
    End Sub
    Public ReadOnly Property ZpravaId As String
        Get
            Return _ZpravaId
        End Get
    End Property
    Public ReadOnly Property TransactionId As String
        Get
            Return _TransactionId
        End Get
    End Property
    Public ReadOnly Property TypDatoveZpravy As String
        Get
            Return _TypDatoveZpravy
        End Get
    End Property
    Public ReadOnly Property Ico As String
        Get
            ' Val parses only leading digits. For example, "27074358" gives 27074358, "12 34"
            ' gives 1234 because Val skips spaces, and "X1" gives 0. ICO_FORMAT then decides the
            ' width and any padding.
            Return Format(Val(_Ico), DataGridViewParamSettings.ICO_FORMAT)
        End Get
    End Property
    Public ReadOnly Property UcetniJednotkaNazev As String
        Get
            Return _UcetniJednotkaNazev
        End Get
    End Property
    Public ReadOnly Property ZodpovednaOsoba As String
        Get
            Return _ZodpovednaOsoba
        End Get
    End Property
    Public ReadOnly Property VykazDatumPrijeti As Nullable(Of Date)
        Get
            Return _VykazDatumPrijeti
        End Get
    End Property
    Public ReadOnly Property VykazStav As String
        Get
            Return _VykazStav
        End Get
    End Property
    Public ReadOnly Property StavId As String
        Get
            Return _StavId
        End Get
    End Property
    Public Shared Function GetDataGridWiewColumnHeaderParams() As DataGridWiewColumnHeaderParams()
        ' Upper bound 8 gives nine slots, indices 0 to 8, matching the nine properties in
        ' declaration order. Only IČO, at index 3, and the receipt date, at index 6, carry cell
        ' formats. Reordering properties without reordering these entries puts the headers and
        ' widths on the wrong values.
        Dim params(8) As DataGridWiewColumnHeaderParams
        params(0) = New DataGridWiewColumnHeaderParams()
        params(0).Width = 72
        params(0).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(0).HeaderText = "ID zprávy"
        params(0).Visible = True

        params(1) = New DataGridWiewColumnHeaderParams()
        params(1).Width = 72
        params(1).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(1).HeaderText = "ID transakce"
        params(1).Visible = True

        params(2) = New DataGridWiewColumnHeaderParams()
        params(2).Width = 100
        params(2).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(2).HeaderText = "Typ datové zprávy"
        params(2).Visible = True

        params(3) = New DataGridWiewColumnHeaderParams()
        params(3).Width = 72
        params(3).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(3).HeaderText = "IČO"
        params(3).DefaultCellStyleFormat = DataGridViewParamSettings.ICO_FORMAT
        params(3).Visible = True

        params(4) = New DataGridWiewColumnHeaderParams()
        params(4).Width = 200
        params(4).Alignment = DataGridViewContentAlignment.MiddleLeft
        params(4).HeaderText = "Název účetní jednotky"
        params(4).Visible = True

        params(5) = New DataGridWiewColumnHeaderParams()
        params(5).Width = 200
        params(5).Alignment = DataGridViewContentAlignment.MiddleLeft
        params(5).HeaderText = "Zodpovědná osoba"
        params(5).Visible = True

        params(6) = New DataGridWiewColumnHeaderParams()
        params(6).Width = 72
        params(6).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(6).HeaderText = "Datum přijetí výkazu"
        params(6).DefaultCellStyleFormat = DataGridViewParamSettings.DATUM_FORMAT_CZECH
        params(6).Visible = True

        params(7) = New DataGridWiewColumnHeaderParams()
        params(7).Width = 200
        params(7).Alignment = DataGridViewContentAlignment.MiddleLeft
        params(7).HeaderText = "Stav výkazu"
        params(7).Visible = True

        params(8) = New DataGridWiewColumnHeaderParams()
        params(8).Width = 72
        params(8).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(8).HeaderText = "Stav ID"
        params(8).Visible = True

        Return params
    End Function
End Class

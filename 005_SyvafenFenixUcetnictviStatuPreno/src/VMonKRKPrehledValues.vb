' Holds one row of the KRK overview for display in a grid. It is built either from four plain
' values or from a service row of type KRKPrehledType, whose wrapped members are unpacked into
' strings and a nullable date. Read-only properties return the stored values, and Ico is
' reformatted on every read. The shared GetDataGridWiewColumnHeaderParams supplies four column
' settings, listed in the same order as the properties are declared.
Imports System.Windows.Forms
Imports Syvafen.Fenix.SpolecneKlient.DataGridColumnHeadersParams
Public Class VMonKRKPrehledValues
    Private _Ico As String
    Private _UcetniJednotkaNazev As String
    Private _KontrolaDatum As Nullable(Of Date)
    Private _KontrolaStav As String
    ''' <summary>
    ''' Stores the arguments exactly as given; nothing is checked or formatted here, and Ico is
    ''' formatted only when the property is read.
    ''' </summary>
    Public Sub New(Ico As String, UcetniJednotkaNazev As String, KontrolaDatum As Nullable(Of Date), KontrolaStav As String)
        _Ico = Ico
        _UcetniJednotkaNazev = UcetniJednotkaNazev
        _KontrolaDatum = KontrolaDatum
        _KontrolaStav = KontrolaStav
    End Sub
    ''' <summary>
    ''' If radek is Nothing, every field stays Nothing. Otherwise each member is copied only when
    ''' present: it is cast to its wrapper type and its Value is kept. A member whose runtime type
    ''' is not that wrapper makes CType throw InvalidCastException.
    ''' </summary>
    Public Sub New(ByVal radek As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.KRKPrehledType)
        If Not radek Is Nothing Then
            If Not radek.IC Is Nothing Then _Ico = CType(radek.IC, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.IdentifikatorType).Value
            If Not radek.UcetniJednotkaNazev Is Nothing Then _UcetniJednotkaNazev = radek.UcetniJednotkaNazev.Value
            If Not radek.KontrolaDatum Is Nothing Then _KontrolaDatum = CType(radek.KontrolaDatum, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.DatumType).Value
            If Not radek.KontrolaStav Is Nothing Then _KontrolaStav = CType(radek.KontrolaStav, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.IdentifikatorType).Value
        End If
    End Sub
    Public ReadOnly Property Ico As String
        Get
            ' Val keeps only the leading numeric part, so "12345" gives 12345, "123AB" gives 123,
            ' and Nothing gives 0. Any leading zeros are lost before ICO_FORMAT is applied, so any
            ' padding comes from that format alone.
            Return Format(Val(_Ico), DataGridViewParamSettings.ICO_FORMAT)
        End Get
    End Property
    Public ReadOnly Property UcetniJednotkaNazev As String
        Get
            Return _UcetniJednotkaNazev
        End Get
    End Property
    Public ReadOnly Property KontrolaDatum As Nullable(Of Date)
        Get
            Return _KontrolaDatum
        End Get
    End Property
    Public ReadOnly Property KontrolaStav As String
        Get
            Return _KontrolaStav
        End Get
    End Property
    Public Shared Function GetDataGridWiewColumnHeaderParams() As DataGridWiewColumnHeaderParams()
        ' Upper bound 3 gives four slots, indices 0 to 3, matching Ico, UcetniJednotkaNazev,
        ' KontrolaDatum and KontrolaStav in that order. A new property needs a larger bound and a
        ' new entry here.
        Dim params(3) As DataGridWiewColumnHeaderParams
        params(0) = New DataGridWiewColumnHeaderParams()
        params(0).Width = 72
        params(0).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(0).HeaderText = "IČO"
        params(0).DefaultCellStyleFormat = DataGridViewParamSettings.ICO_FORMAT
        params(0).Visible = True

        params(1) = New DataGridWiewColumnHeaderParams()
        params(1).Width = 200
        params(1).Alignment = DataGridViewContentAlignment.MiddleLeft
        params(1).HeaderText = "Název účetní jednotky"
        params(1).Visible = True

        params(2) = New DataGridWiewColumnHeaderParams()
        params(2).Width = 72
        params(2).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(2).HeaderText = "Datum kontroly"
        params(2).DefaultCellStyleFormat = DataGridViewParamSettings.DATUM_FORMAT_CZECH
        params(2).Visible = True

        params(3) = New DataGridWiewColumnHeaderParams()
        params(3).Width = 150
        params(3).Alignment = DataGridViewContentAlignment.MiddleLeft
        params(3).HeaderText = "Stav kontroly"
        params(3).Visible = True

        Return params
    End Function
End Class

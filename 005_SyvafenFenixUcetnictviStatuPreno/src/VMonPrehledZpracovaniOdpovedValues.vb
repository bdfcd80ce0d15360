' Holds one row of the processing overview for a grid. It is filled either from four plain values
' or from a PrehledZpracovaniOdpovedTypeRadek service row, whose wrapper members are reduced to
' strings and a nullable date. Getters return the stored values, and Ico is passed through Val and
' ICO_FORMAT on every read. GetDataGridWiewColumnHeaderParams returns four column settings in the
' order of the four properties.
Imports System.Windows.Forms
Imports Syvafen.Fenix.SpolecneKlient.DataGridColumnHeadersParams
Public Class VMonPrehledZpracovaniOdpovedValues
    Private _Ico As String
    Private _typDatoveZpravy As String
    Private _vykazTermin As Nullable(Of Date)
    Private _vykazStav As String
    Public Sub New(Ico As String, typDatoveZpravy As String, vykazTermin As Nullable(Of Date), vykazStav As String)
        _Ico = Ico
        _typDatoveZpravy = typDatoveZpravy
        _vykazTermin = vykazTermin
        _vykazStav = vykazStav
    End Sub
    ''' <summary>
    ''' Leaves all fields Nothing when radek is Nothing. Otherwise it copies each member that is
    ''' present, after casting it to its wrapper type. TypDatoveZpravy is cast to KodType while the
    ''' identifiers use IdentifikatorType, and a wrong runtime type throws InvalidCastException.
    ''' </summary>
    Public Sub New(ByVal radek As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.PrehledZpracovaniOdpovedTypeRadek)
        If Not radek Is Nothing Then
            If Not radek.IC Is Nothing Then _Ico = CType(radek.IC, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.IdentifikatorType).Value
            If Not radek.TypDatoveZpravy Is Nothing Then _typDatoveZpravy = CType(radek.TypDatoveZpravy, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.KodType).Value
            If Not radek.VykazTermin Is Nothing Then _vykazTermin = CType(radek.VykazTermin, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.DatumType).Value
            If Not radek.VykazStav Is Nothing Then _vykazStav = CType(radek.VykazStav, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.IdentifikatorType).Value
        End If
    End Sub
    Public ReadOnly Property Ico As String
        Get
            ' The raw text is reduced to a number first. For example, "0042" becomes 42, and
            ' missing or non-numeric text becomes 0. The displayed string therefore depends only
            ' on ICO_FORMAT, never on the original digits' padding.
            Return Format(Val(_Ico), DataGridViewParamSettings.ICO_FORMAT)
        End Get
    End Property
    Public ReadOnly Property typDatoveZpravy As String
        Get
            Return _typDatoveZpravy
        End Get
    End Property
    Public ReadOnly Property vykazTermin As Nullable(Of Date)
        Get
            Return _vykazTermin
        End Get
    End Property
    Public ReadOnly Property vykazStav As String
        Get
            Return _vykazStav
        End Get
    End Property
    Public Shared Function GetDataGridWiewColumnHeaderParams() As DataGridWiewColumnHeaderParams()
        ' Four entries, indices 0 to 3, one per property in declaration order. Only the IČO and
        ' Termín columns carry a cell format.
        Dim params(3) As DataGridWiewColumnHeaderParams
        params(0) = New DataGridWiewColumnHeaderParams()
        params(0).Width = 72
        params(0).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(0).HeaderText = "IČO"
        params(0).DefaultCellStyleFormat = DataGridViewParamSettings.ICO_FORMAT
        params(0).Visible = True

        params(1) = New DataGridWiewColumnHeaderParams()
        params(1).Width = 100
        params(1).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(1).HeaderText = "Typ datové zprávy"
        params(1).Visible = True

        params(2) = New DataGridWiewColumnHeaderParams()
        params(2).Width = 72
        params(2).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(2).HeaderText = "Termín"
        params(2).DefaultCellStyleFormat = DataGridViewParamSettings.DATUM_FORMAT_CZECH
        params(2).Visible = True

        params(3) = New DataGridWiewColumnHeaderParams()
        params(3).Width = 200
        params(3).Alignment = DataGridViewContentAlignment.MiddleLeft
        params(3).HeaderText = "Stav výkazu"
        params(3).Visible = True

        Return params
    End Function
End Class

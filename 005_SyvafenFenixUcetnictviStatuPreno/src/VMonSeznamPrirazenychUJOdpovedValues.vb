' Holds one assigned-unit row for a grid. The row comes either from four plain values or from a
' SeznamPrirazenychUJOdpovedTypeUcetniJednotka service row. The responsible-person type is stored
' as text next to a Boolean flag saying whether the service set it. The getters use that flag to
' blank the type and to turn the flag itself into display text. The shared column method lists
' four settings in property order.
Imports System.Windows.Forms
Imports Syvafen.Fenix.SpolecneKlient.DataGridColumnHeadersParams
Public Class VMonSeznamPrirazenychUJOdpovedValues
    Private _Ico As String
    Private _UcetniJednotkaNazev As String
    Private _ZodpovednaOsobaTyp As String
    Private _ZodpovednaOsobaTypSpecified As Boolean
    Public Sub New(Ico As String, UcetniJednotkaNazev As String, ZodpovednaOsobaTyp As String, ZodpovednaOsobaTypSpecified As Boolean)
        _Ico = Ico
        _UcetniJednotkaNazev = UcetniJednotkaNazev
        _ZodpovednaOsobaTyp = ZodpovednaOsobaTyp
        _ZodpovednaOsobaTypSpecified = ZodpovednaOsobaTypSpecified
    End Sub
    ''' <summary>
    ''' IC and UcetniJednotkaNazev are copied only when present. ZodpovednaOsobaTyp is read through
    ''' ToString with no null check, unlike the other members. The stored text is therefore present
    ''' even when the Specified flag is False. A Nothing radek leaves the text fields Nothing and
    ''' the flag False.
    ''' </summary>
    Public Sub New(ByVal radek As Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.SeznamPrirazenychUJOdpovedTypeUcetniJednotka)
        If Not radek Is Nothing Then
            If Not radek.IC Is Nothing Then _Ico = CType(radek.IC, Syvafen.Fenix.UcetnictviStatuPrenosy.Csuis.vMon.IdentifikatorType).Value
            If Not radek.UcetniJednotkaNazev Is Nothing Then _UcetniJednotkaNazev = radek.UcetniJednotkaNazev.Value
            _ZodpovednaOsobaTyp = radek.ZodpovednaOsobaTyp.ToString
            _ZodpovednaOsobaTypSpecified = radek.ZodpovednaOsobaTypSpecified
        End If
    End Sub
    Public ReadOnly Property Ico As String
        Get
            Return Format(Val(_Ico), DataGridViewParamSettings.ICO_FORMAT)
        End Get
    End Property
    Public ReadOnly Property UcetniJednotkaNazev As String
        Get
            Return _UcetniJednotkaNazev
        End Get
    End Property
    Public ReadOnly Property ZodpovednaOsobaTyp As String
        Get
            ' Returns "" when the flag is False, so the text the unset value would produce is
            ' never shown.
            If _ZodpovednaOsobaTypSpecified Then
                Return _ZodpovednaOsobaTyp
            Else
                Return ""
            End If
        End Get
    End Property
    ''' <summary>
    ''' Typed as String rather than Boolean, so the grid shows "Ano" or "Ne" instead of a checkbox.
    ''' Any sort on this column compares those two strings, not the Boolean.
    ''' </summary>
    Public ReadOnly Property ZodpovednaOsobaTypSpecified As String
        Get
            If _ZodpovednaOsobaTypSpecified Then
                Return "Ano"
            Else
                Return "Ne"
            End If
        End Get
    End Property
    Public Shared Function GetDataGridWiewColumnHeaderParams() As DataGridWiewColumnHeaderParams()
        ' Four slots, indices 0 to 3, in the same order as the four properties. Only the IČO
        ' column has a cell format.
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
        params(2).Width = 120
        params(2).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(2).HeaderText = "Typ zodpovědné osoby"
        params(2).Visible = True

        params(3) = New DataGridWiewColumnHeaderParams()
        params(3).Width = 100
        params(3).Alignment = DataGridViewContentAlignment.MiddleCenter
        params(3).HeaderText = "Typ osoby nastaven"
        params(3).Visible = True

        Return params
    End Function
End Class

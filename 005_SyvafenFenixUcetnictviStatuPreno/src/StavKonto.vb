' Holds one aggregated account-state row that StavKontoList.DejSeznamStavKonto builds. A row
' carries classification values and three amounts, and all of them can be read but not changed.
' Only the full constructor sets values, and the parameterless one leaves everything at zero.
' Which fields are filled depends on the query step, and the values that step does not select are
' passed as 0.
Namespace Kontace
Public Class StavKonto

    Public Sub New()
    End Sub

    ''' <summary>
    ''' The last three arguments are, in order, the approved amount, Skutecnost, and the opening
    ''' balance. Callers have to keep this order even where the query selects the columns in a
    ''' different order.
    ''' </summary>
    Public Sub New(ByVal Su As Short, ByVal Uz As Integer, ByVal Od As Short, ByVal Par As Short, ByVal Sespol As Short, ByVal Pol As Short, ByVal Akce As Integer, ByVal Zazp As Short, ByVal Dv As Integer, ByVal Sr As Decimal, ByVal Skutecnost As Decimal, ByVal Pocstav As Decimal)
        _Su = Su
        _Uz = Uz
        _Od = Od
        _Par = Par
        _Sespol = Sespol
        _Pol = Pol
        _Akce = Akce
        _Zazp = Zazp
        _Dv = Dv
        _Sr = Sr
        _Skutecnost = Skutecnost
        _Pocstav = Pocstav
    End Sub

    ''' <summary>
    ''' Filled only by the default step, and 0 in steps 1 and 2. Step 1 therefore gives 0 here even
    ''' though it filters on su = 225.
    ''' </summary>
    Private _Su As Short
    Public ReadOnly Property Su() As Short
        Get
            Return _Su
        End Get
    End Property

    ''' <summary>
    ''' Step 2 neither selects nor groups by uz, so its rows hold 0 here.
    ''' </summary>
    Private _Uz As Integer
    Public ReadOnly Property Uz() As Integer
        Get
            Return _Uz
        End Get
    End Property

    Private _Od As Short
    Public ReadOnly Property Od() As Short
        Get
            Return _Od
        End Get
    End Property

    Private _Par As Short
    Public ReadOnly Property Par() As Short
        Get
            Return _Par
        End Get
    End Property

    Private _Sespol As Short
    Public ReadOnly Property Sespol() As Short
        Get
            Return _Sespol
        End Get
    End Property

    Private _Pol As Short
    Public ReadOnly Property Pol() As Short
        Get
            Return _Pol
        End Get
    End Property

    Private _Akce As Integer
    Public ReadOnly Property Akce() As Integer
        Get
            Return _Akce
        End Get
    End Property

    Private _Zazp As Short
    Public ReadOnly Property Zazp() As Short
        Get
            Return _Zazp
        End Get
    End Property

    ''' <summary>
    ''' Filled only in step 2, and 0 otherwise.
    ''' </summary>
    Private _Dv As Integer
    Public ReadOnly Property Dv() As Integer
        Get
            Return _Dv
        End Get
    End Property

    ''' <summary>
    ''' Exposed as SchvalRozp and filled from SUM(sch_rozp) in step 2 and the default step. Step 1
    ''' leaves it at 0.
    ''' </summary>
    Private _Sr As Decimal
    Public ReadOnly Property SchvalRozp() As Decimal
        Get
            Return _Sr
        End Get
    End Property

    ''' <summary>
    ''' Receives SUM(mes_obr_md-mes_obr_dal+min_obr_md-min_obr_dal) in step 1 and the default step,
    ''' and 0 in step 2.
    ''' </summary>
    Private _Skutecnost As Decimal
    Public ReadOnly Property Skutecnost() As Decimal
        Get
            Return _Skutecnost
        End Get
    End Property

    ''' <summary>
    ''' Only step 1 fills this, from SUM(poc_stav_md-poc_stav_dal).
    ''' </summary>
    Private _Pocstav As Decimal
    Public ReadOnly Property PocStav() As Decimal
        Get
            Return _Pocstav
        End Get
    End Property

End Class
End Namespace

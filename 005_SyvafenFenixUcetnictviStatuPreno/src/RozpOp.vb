Imports System.Data.OleDb
Imports System.ComponentModel

''' <summary>
''' Rozpoctové opatření
''' </summary>
''' <remarks></remarks>
Public Class RozpOp

#Region "Položky"

  ''' <summary>
  ''' Fields are written only by the eleven-argument constructor and exposed read-only, so an
  ''' instance cannot change after it is built.
  ''' </summary>
  Private _Dd As Short
  Private _DatumRo As Date
  Private _Su As Short
  Private _Uz As Integer
  Private _Od As Short
  Private _Par As Short
  Private _Sespol As Short
  Private _Pol As Short
  Private _Akce As Integer
  Private _Zazp As Short
  Private _ZR As Decimal
#End Region

#Region "Konstruktory"

  ''' <summary>
  ''' The parameterless form leaves every numeric field at 0 and DatumRo at the default Date value.
  ''' </summary>
  Public Sub New()
  End Sub
  ''' <summary>
  ''' The argument order matches the SELECT column order in RozpOpList.DejSeznamRozpOp, which passes
  ''' reader columns 0–10 positionally.
  ''' </summary>
  Public Sub New(ByVal Dd As Short, ByVal DatumRo As Date, ByVal Su As Short, ByVal Uz As Integer, ByVal Od As Short, _
  ByVal Par As Short, ByVal Sespol As Short, ByVal Pol As Short, ByVal Akce As Integer, ByVal Zazp As Short, ByVal ZR As Decimal)
    _Dd = Dd
    _DatumRo = DatumRo
    _Su = Su
    _Uz = Uz
    _Od = Od
    _Par = Par
    _Sespol = Sespol
    _Pol = Pol
    _Akce = Akce
    _Zazp = Zazp
    _ZR = ZR
  End Sub
#End Region

#Region "Vlastnosti"
  Public ReadOnly Property Dd() As Short
    Get
      Return _Dd
    End Get
  End Property
  Public ReadOnly Property DatumRo() As Date
    Get
      Return _DatumRo
    End Get
  End Property
  Public ReadOnly Property Su() As Short
    Get
      Return _Su
    End Get
  End Property
  Public ReadOnly Property Uz() As Integer
    Get
      Return _Uz
    End Get
  End Property
  Public ReadOnly Property Od() As Short
    Get
      Return _Od
    End Get
  End Property
  Public ReadOnly Property Par() As Short
    Get
      Return _Par
    End Get
  End Property
  Public ReadOnly Property Sespol() As Short
    Get
      Return _Sespol
    End Get
  End Property
  Public ReadOnly Property Pol() As Short
    Get
      Return _Pol
    End Get
  End Property
  Public ReadOnly Property Akce() As Integer
    Get
      Return _Akce
    End Get
  End Property
  Public ReadOnly Property Zazp() As Short
    Get
      Return _Zazp
    End Get
  End Property
  ''' <summary>
  ''' ZR receives the SUM(zmena_ur) aggregate for one group of the other ten columns, not a single
  ''' stored row value.
  ''' </summary>
  Public ReadOnly Property ZR() As Decimal
    Get
      Return _ZR
    End Get
  End Property
#End Region

End Class

' Wraps one payer-group row held in a lazily created CSpolPlatceData. Typed properties read and
' write its value array, and a setter that changes a value moves mDbStav through
' Spol.Funkce.ZmenitDbStavPriZmeneObjektu. A new object starts in sdb_NaNovySql. DejVarSymSkupiny
' resets the object and loads the single row for a member's variable symbol, NastavitStavKeSmazani
' marks it for deletion, and UlozitSe passes the values and the state to CPohServer.DbServer for
' writing.
Imports Syvafen.Fenix.Poh.Data

''' <summary>
''' Group variable-symbol record of a payer. Each property reads its position in PoleDbHodnot by
''' its enUdaj member, and the cast in each property must match the value type at that position.
''' mDbStav decides what UlozitSe writes.
''' </summary>
Public Class CSpolPlatce
  Private mDataObj As CSpolPlatceData
  Private mDbStav As Syvafen.Fenix.Spol.enStavDbObjektu

  ''' <summary>
  ''' Created on first read, so the properties work on an object that was never loaded; Inicializace
  ''' resets it to Nothing so that this happens again.
  ''' </summary>
  Private ReadOnly Property DataObj() As CSpolPlatceData
    Get
      If mDataObj Is Nothing Then mDataObj = New CSpolPlatceData()
      Return mDataObj
    End Get
  End Property

  Public Property spoplat() As Integer
    Get
      Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.spoplat), Syvafen.Fenix.Data.CDbHodnotaInt32).Hodnota
    End Get
    Set(ByVal nv As Integer)
      ' The state moves only when the value really changes, so assigning the current value leaves
      ' mDbStav as it was, while the value is stored either way. The other setters follow the same
      ' pattern.
      If nv <> Me.spoplat Then
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.spoplat), Syvafen.Fenix.Data.CDbHodnotaInt32).Hodnota = nv
    End Set
  End Property

  Public Property ico() As Decimal
    Get
      Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.ico), Syvafen.Fenix.Data.CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal nv As Decimal)
      If nv <> Me.ico Then
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.ico), Syvafen.Fenix.Data.CDbHodnotaDecimal).Hodnota = nv
    End Set
  End Property


  Public Property var_sym() As Decimal
    Get
      Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.var_sym), Syvafen.Fenix.Data.CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal nv As Decimal)
      If nv <> Me.var_sym Then
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.var_sym), Syvafen.Fenix.Data.CDbHodnotaDecimal).Hodnota = nv
    End Set
  End Property

  Public Property vs_rp() As Decimal
    Get
      Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.vs_rp), Syvafen.Fenix.Data.CDbHodnotaDecimal).Hodnota
    End Get
    Set(ByVal nv As Decimal)
      If nv <> Me.vs_rp Then
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.vs_rp), Syvafen.Fenix.Data.CDbHodnotaDecimal).Hodnota = nv
    End Set
  End Property

  Public Property zadost() As String
    Get
      Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.zadost), Syvafen.Fenix.Data.CDbHodnotaStringFix).Hodnota
    End Get
    Set(ByVal nv As String)
      ' VB string comparison treats Nothing and an empty string as equal, so replacing one with
      ' the other does not change the state.
      If nv <> Me.zadost Then
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.zadost), Syvafen.Fenix.Data.CDbHodnotaStringFix).Hodnota = nv
    End Set
  End Property


  Public Property pozn() As String
    Get
      Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.pozn), Syvafen.Fenix.Data.CDbHodnotaStringFix).Hodnota
    End Get
    Set(ByVal nv As String)
      If nv <> Me.pozn Then
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.pozn), Syvafen.Fenix.Data.CDbHodnotaStringFix).Hodnota = nv
    End Set
  End Property


  Public Property rok() As Short
    Get
      Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.rok), Syvafen.Fenix.Data.CDbHodnotaInt16).Hodnota
    End Get
    Set(ByVal nv As Short)
      If nv <> Me.rok Then
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.rok), Syvafen.Fenix.Data.CDbHodnotaInt16).Hodnota = nv
    End Set
  End Property

  Public Property plati_od() As DateTime
    Get
      Return DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.plati_od), Syvafen.Fenix.Data.CDbHodnotaDatumCas).Hodnota
    End Get
    Set(ByVal nv As DateTime)
      If nv <> Me.plati_od Then
        Spol.Funkce.ZmenitDbStavPriZmeneObjektu(mDbStav)
      End If
      DirectCast(DataObj.PoleDbHodnot.DatHodnotu(CSpolPlatceData.enUdaj.plati_od), Syvafen.Fenix.Data.CDbHodnotaDatumCas).Hodnota = nv
    End Set
  End Property

  ''' <summary>
  ''' Only mDbStav changes here; nothing reaches the database until UlozitSe passes that state on.
  ''' </summary>
  Public Sub NastavitStavKeSmazani()
    Spol.Funkce.NastavitStavKeSmazani(mDbStav)
  End Sub

  Public Sub UlozitSe()
    ' Writes through the shared CPohServer.DbServer rather than through a server passed in, and
    ' hands over the values, the column description and mDbStav together.
    CPohServer.DbServer.ZapsatDoDbPodleStavu(DataObj.PoleDbHodnot, CSpolPlatceData.PopisDbHodnot, mDbStav, True)
  End Sub

  ''' <summary>
  ''' Resets the object, then loads the group row for a member's variable symbol and owner ICO.
  ''' Exactly one row becomes the data object. With no row the data stays Nothing, so later reads
  ''' see a freshly created empty object in state sdb_Neurcen. More than one row raises an
  ''' exception.
  ''' </summary>
  Public Sub DejVarSymSkupiny( _
                       ByVal aVarSymClenaSkupiny As Decimal, _
                       ByVal aIcoMajitele As Decimal, _
                       ByVal aDbServer As Syvafen.Fenix.Data.CDbServer)
    Inicializace()

    Dim oDataObjSez As New Poh.Data.CSpolPlatceDataSez
    ' načítání dat
    oDataObjSez.NaplnSeDleVarSymClenaSkupiny(aVarSymClenaSkupiny, aIcoMajitele, aDbServer)
    If oDataObjSez.Count = 1 Then
      mDataObj = oDataObjSez(0)
    ElseIf oDataObjSez.Count > 1 Then
      Throw New Exception("V databazi byl v tabulce 'poh_spoplat' nalezen vice nez jeden zaznam pro id = " & aVarSymClenaSkupiny & ".")
    End If
  End Sub

  ''' <summary>
  ''' Shared reset: no data and an undetermined state, unlike the constructor, which starts in
  ''' sdb_NaNovySql.
  ''' </summary>
  Private Sub Inicializace()
    mDataObj = Nothing
    mDbStav = Spol.enStavDbObjektu.sdb_Neurcen
  End Sub

  ''' <summary>
  ''' A new object is in state sdb_NaNovySql, and its data is created on the first property access.
  ''' </summary>
  Public Sub New()
    mDataObj = Nothing
    mDbStav = Spol.enStavDbObjektu.sdb_NaNovySql
  End Sub
End Class

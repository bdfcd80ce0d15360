Imports System.Collections.Generic
Imports System.Globalization
Imports System.Reflection

''' <summary>
''' Describes one column: its name, whether it may hold NULL and the kind of value. DataInt is the
''' index of the value in a value array (its position in the table description unless a caller
''' sets it on a clone).
''' </summary>
Public MustInherit Class CPopisDbHodnoty
    Implements IComparer(Of CDbHodnota)

    Private mNazSloupceVDatabazi As String
    Private mDbMuzeObsahovatNull As Boolean
    Private mDataInt As Integer

    Protected Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean)
        mNazSloupceVDatabazi = aNazevSloupceVDatabazi
        mDbMuzeObsahovatNull = aDbMuzeObsahovatNull
    End Sub

    Public Overridable ReadOnly Property NazSloupceVDatabazi() As String
        Get
            Return mNazSloupceVDatabazi
        End Get
    End Property

    Public Overridable Property DbMuzeObsahovatNull() As Boolean
        Get
            Return mDbMuzeObsahovatNull
        End Get
        Set(ByVal value As Boolean)
            mDbMuzeObsahovatNull = value
        End Set
    End Property

    Public Property DataInt() As Integer
        Get
            Return mDataInt
        End Get
        Set(ByVal value As Integer)
            mDataInt = value
        End Set
    End Property

    Public MustOverride Function TypHodnoty() As enTypDbHodnoty

    ''' <summary>A new value of this column's kind: Null when the column may hold NULL.</summary>
    Public Function DatDbHodnotu() As CDbHodnota
        Dim lHodnota As CDbHodnota = NovaHodnota()
        lHodnota.HodnotaJeNull = DbMuzeObsahovatNull
        Return lHodnota
    End Function

    Protected MustOverride Function NovaHodnota() As CDbHodnota

    ''' <summary>A value of this column's kind read from its text form.</summary>
    Public Function DatDbHodnotuNaplnenou(ByVal aText As String) As CDbHodnota
        Dim lHodnota As CDbHodnota = DatDbHodnotu()
        Select Case TypHodnoty()
            Case enTypDbHodnoty.enTypDbHodnoty_Int16
                CType(lHodnota, CDbHodnotaInt16).Hodnota = Int16.Parse(aText, CultureInfo.InvariantCulture)
            Case enTypDbHodnoty.enTypDbHodnoty_Int32
                CType(lHodnota, CDbHodnotaInt32).Hodnota = Int32.Parse(aText, CultureInfo.InvariantCulture)
            Case enTypDbHodnoty.enTypDbHodnoty_Decimal
                CType(lHodnota, CDbHodnotaDecimal).Hodnota = Decimal.Parse(aText, CultureInfo.InvariantCulture)
            Case enTypDbHodnoty.enTypDbHodnoty_DatumCas
                CType(lHodnota, CDbHodnotaDatumCas).Hodnota = DateTime.Parse(aText, CultureInfo.InvariantCulture)
            Case enTypDbHodnoty.enTypDbHodnoty_Bool
                CType(lHodnota, CDbHodnotaBool).Hodnota = Boolean.Parse(aText)
            Case Else
                CType(lHodnota, CDbHodnotaStringFix).Hodnota = aText
        End Select
        Return lHodnota
    End Function

    Public Overridable Function DatKlon() As CPopisDbHodnoty
        Return CType(Me.MemberwiseClone(), CPopisDbHodnoty)
    End Function

    Public Function Compare(ByVal x As CDbHodnota, ByVal y As CDbHodnota) As Integer Implements IComparer(Of CDbHodnota).Compare
        Return x.Porovnat(y)
    End Function
End Class

Public Class CPopisDbHodnotyInt16
    Inherits CPopisDbHodnoty
    Public Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean)
        MyBase.New(aNazevSloupceVDatabazi, aDbMuzeObsahovatNull)
    End Sub
    Public Overrides Function TypHodnoty() As enTypDbHodnoty
        Return enTypDbHodnoty.enTypDbHodnoty_Int16
    End Function
    Protected Overrides Function NovaHodnota() As CDbHodnota
        Return New CDbHodnotaInt16
    End Function
End Class

Public Class CPopisDbHodnotyInt32
    Inherits CPopisDbHodnoty
    Public Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean)
        MyBase.New(aNazevSloupceVDatabazi, aDbMuzeObsahovatNull)
    End Sub
    Public Overrides Function TypHodnoty() As enTypDbHodnoty
        Return enTypDbHodnoty.enTypDbHodnoty_Int32
    End Function
    Protected Overrides Function NovaHodnota() As CDbHodnota
        Return New CDbHodnotaInt32
    End Function
End Class

Public Class CPopisDbHodnotyDecimal
    Inherits CPopisDbHodnoty
    Public Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean)
        MyBase.New(aNazevSloupceVDatabazi, aDbMuzeObsahovatNull)
    End Sub
    Public Overrides Function TypHodnoty() As enTypDbHodnoty
        Return enTypDbHodnoty.enTypDbHodnoty_Decimal
    End Function
    Protected Overrides Function NovaHodnota() As CDbHodnota
        Return New CDbHodnotaDecimal
    End Function
End Class

Public Class CPopisDbHodnotyBool
    Inherits CPopisDbHodnoty
    Public Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean)
        MyBase.New(aNazevSloupceVDatabazi, aDbMuzeObsahovatNull)
    End Sub
    Public Overrides Function TypHodnoty() As enTypDbHodnoty
        Return enTypDbHodnoty.enTypDbHodnoty_Bool
    End Function
    Protected Overrides Function NovaHodnota() As CDbHodnota
        Return New CDbHodnotaBool
    End Function
End Class

Public Class CPopisDbHodnotyDatumCas
    Inherits CPopisDbHodnoty
    Public Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean)
        MyBase.New(aNazevSloupceVDatabazi, aDbMuzeObsahovatNull)
    End Sub
    Public Overrides Function TypHodnoty() As enTypDbHodnoty
        Return enTypDbHodnoty.enTypDbHodnoty_DatumCas
    End Function
    Protected Overrides Function NovaHodnota() As CDbHodnota
        Return New CDbHodnotaDatumCas
    End Function
End Class

Public Class CPopisDbHodnotyStringFix
    Inherits CPopisDbHodnoty
    Private mMaxDelka As Integer
    Public Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean, ByVal aMaxDelka As Integer)
        MyBase.New(aNazevSloupceVDatabazi, aDbMuzeObsahovatNull)
        mMaxDelka = aMaxDelka
    End Sub
    Public Property MaxDelka() As Integer
        Get
            Return mMaxDelka
        End Get
        Set(ByVal value As Integer)
            mMaxDelka = value
        End Set
    End Property
    Public Overrides Function TypHodnoty() As enTypDbHodnoty
        Return enTypDbHodnoty.enTypDbHodnoty_StringFix
    End Function
    Protected Overrides Function NovaHodnota() As CDbHodnota
        Return New CDbHodnotaStringFix
    End Function
End Class

Public Class CPopisDbHodnotyStringLong
    Inherits CPopisDbHodnoty
    Public Sub New(ByVal aNazevSloupceVDatabazi As String, ByVal aDbMuzeObsahovatNull As Boolean)
        MyBase.New(aNazevSloupceVDatabazi, aDbMuzeObsahovatNull)
    End Sub
    Public Overrides Function TypHodnoty() As enTypDbHodnoty
        Return enTypDbHodnoty.enTypDbHodnoty_StringLong
    End Function
    Protected Overrides Function NovaHodnota() As CDbHodnota
        Return New CDbHodnotaStringLong
    End Function
End Class

''' <summary>
''' A column that is part of the table's unique key (marked FenDataAtr_SlozkaUnikatnihoKlice). It
''' wraps the column's own description.
''' </summary>
Public Class CPopisDbHodnotySlozkaUnikatnihoKlice
    Inherits CPopisDbHodnoty
    Private mPopis As CPopisDbHodnoty

    Public Sub New(ByVal aPopis As CPopisDbHodnoty)
        MyBase.New(aPopis.NazSloupceVDatabazi, aPopis.DbMuzeObsahovatNull)
        mPopis = aPopis
    End Sub
    Public Overrides ReadOnly Property NazSloupceVDatabazi() As String
        Get
            Return mPopis.NazSloupceVDatabazi
        End Get
    End Property
    Public Overrides Function TypHodnoty() As enTypDbHodnoty
        Return mPopis.TypHodnoty()
    End Function
    Protected Overrides Function NovaHodnota() As CDbHodnota
        Return mPopis.DatDbHodnotu()
    End Function
    Public Overrides Function DatKlon() As CPopisDbHodnoty
        Dim lKlon As CPopisDbHodnotySlozkaUnikatnihoKlice = CType(MyBase.DatKlon(), CPopisDbHodnotySlozkaUnikatnihoKlice)
        lKlon.mPopis = mPopis.DatKlon()
        Return lKlon
    End Function
End Class

''' <summary>A column description together with the table it belongs to.</summary>
Public Class CPopisDbHodnotySTabulkou
    Private mPopisHodnoty As CPopisDbHodnoty
    Private mNazevTabulky As String
    Private mUuidPopisuTabulky As Guid

    Public Sub New(ByVal aPolePopisu As CPolePopisuDbHodnot, ByVal aIndex As Integer)
        mPopisHodnoty = aPolePopisu.DatPopis(aIndex)
        mNazevTabulky = aPolePopisu.DatNazevTabulky
        mUuidPopisuTabulky = aPolePopisu.Uuid
    End Sub

    Public ReadOnly Property PopisHodnoty() As CPopisDbHodnoty
        Get
            Return mPopisHodnoty
        End Get
    End Property
    Public ReadOnly Property NazevTabulky() As String
        Get
            Return mNazevTabulky
        End Get
    End Property
    Public ReadOnly Property UuidPopisuTabulky() As Guid
        Get
            Return mUuidPopisuTabulky
        End Get
    End Property

    ''' <summary>The copy has its own column description, so its DataInt can be changed apart.</summary>
    Public Function DatKlon() As CPopisDbHodnotySTabulkou
        Dim lKlon As CPopisDbHodnotySTabulkou = CType(Me.MemberwiseClone(), CPopisDbHodnotySTabulkou)
        lKlon.mPopisHodnoty = mPopisHodnoty.DatKlon()
        Return lKlon
    End Function
End Class

''' <summary>
''' The column descriptions of one table, read from the FenDataAtr_* attributes of an enum: each
''' member is one column, its value the column's index. Fixed once built.
''' </summary>
Public Class CPolePopisuDbHodnot
    Implements IEnumerable(Of CPopisDbHodnoty)

    Private mNazevTabulky As String
    Private mPopisy As CPopisDbHodnoty()
    Private mUuid As Guid

    Public Sub New(ByVal aNazevTabulky As String, ByVal aTypVyctu As Type)
        mNazevTabulky = aNazevTabulky
        mUuid = Guid.NewGuid()
        Dim lPole As FieldInfo() = aTypVyctu.GetFields(BindingFlags.Public Or BindingFlags.Static)
        Dim lPocet As Integer = 0
        For Each lPolozka As FieldInfo In lPole
            If Attribute.IsDefined(lPolozka, GetType(FenixDataAttribute)) Then lPocet += 1
        Next
        mPopisy = New CPopisDbHodnoty(lPocet - 1) {}
        For Each lPolozka As FieldInfo In lPole
            Dim lIndex As Integer = Convert.ToInt32(lPolozka.GetValue(Nothing), CultureInfo.InvariantCulture)
            Dim lAtr As FenixDataAttribute = CType(Attribute.GetCustomAttribute(lPolozka, GetType(FenixDataAttribute)), FenixDataAttribute)
            ' a member without a column description is another name of a described one
            If lAtr Is Nothing Then Continue For
            Dim lPopis As CPopisDbHodnoty = lAtr.PopisDbHodnoty
            If Attribute.IsDefined(lPolozka, GetType(FenDataAtr_SlozkaUnikatnihoKlice)) Then lPopis = New CPopisDbHodnotySlozkaUnikatnihoKlice(lPopis)
            lPopis.DataInt = lIndex
            mPopisy(lIndex) = lPopis
        Next
    End Sub

    Public Function DatNazevTabulky() As String
        Return mNazevTabulky
    End Function

    Public ReadOnly Property Uuid() As Guid
        Get
            Return mUuid
        End Get
    End Property

    Public ReadOnly Property UzamcenoProtiZmenam() As Boolean
        Get
            Return True
        End Get
    End Property

    Public Function DatPocetHodnot() As Short
        Return CShort(mPopisy.Length)
    End Function

    Public Function DatPopis(ByVal aIndex As Integer) As CPopisDbHodnoty
        Return mPopisy(aIndex)
    End Function

    Public Function DatPopisSTabulkou(ByVal aIndex As Integer) As CPopisDbHodnotySTabulkou
        Return New CPopisDbHodnotySTabulkou(Me, aIndex)
    End Function

    Public Function DatSlozkyUnikatnihoKlice() As List(Of CPopisDbHodnoty)
        Dim lRet As New List(Of CPopisDbHodnoty)
        For Each lPopis As CPopisDbHodnoty In mPopisy
            If TypeOf lPopis Is CPopisDbHodnotySlozkaUnikatnihoKlice Then lRet.Add(lPopis)
        Next
        Return lRet
    End Function

    ''' <summary>"a,b,c"; with aSNazvemTabulky "tab.a,tab.b,tab.c".</summary>
    Public Function DatSeznamSloupcuTabulky(ByVal aSNazvemTabulky As Boolean) As String
        Dim lSloupce As New List(Of String)
        For Each lPopis As CPopisDbHodnoty In mPopisy
            lSloupce.Add(If(aSNazvemTabulky, mNazevTabulky & ".", "") & lPopis.NazSloupceVDatabazi)
        Next
        Return String.Join(",", lSloupce)
    End Function

    Public Function DatNazvySloupcuUnikatnihoKlice(ByVal aSNazvemTabulky As Boolean) As String
        Dim lSloupce As New List(Of String)
        For Each lPopis As CPopisDbHodnoty In DatSlozkyUnikatnihoKlice()
            lSloupce.Add(If(aSNazvemTabulky, mNazevTabulky & ".", "") & lPopis.NazSloupceVDatabazi)
        Next
        Return String.Join(",", lSloupce)
    End Function

    ''' <summary>A value array with one Null value of the right kind per column.</summary>
    Public Function DatNovePoleDbHodnot() As CPoleDbHodnot
        Dim lPole As New CPoleDbHodnot(DatPocetHodnot)
        For Each lPopis As CPopisDbHodnoty In mPopisy
            lPole.Add(lPopis.DatDbHodnotu())
        Next
        Return lPole
    End Function

    ''' <summary>A value array filled from the current reader row, columns in description order.</summary>
    Public Function DatNovePoleHodnot_NaplnitDleDataReaderu(ByVal aReader As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze) As CPoleDbHodnot
        Dim lPole As CPoleDbHodnot = DatNovePoleDbHodnot()
        For i As Integer = 0 To mPopisy.Length - 1
            lPole.DatHodnotu(CShort(i)).NaplnitSeZDataReaderu(aReader, i, aTypDatabaze, mPopisy(i))
        Next
        Return lPole
    End Function

    Public Function GetEnumerator() As IEnumerator(Of CPopisDbHodnoty) Implements IEnumerable(Of CPopisDbHodnoty).GetEnumerator
        Return New CPolePopisuDbHodnotEnumerator(Me)
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

''' <summary>Column descriptions taken from one or more tables, in the order added.</summary>
Public Class CPolePopisuDbHodnotSTabulkou
    Inherits List(Of CPopisDbHodnotySTabulkou)

    ''' <summary>"tab1.a,tab1.b,tab2.c".</summary>
    Public Function DatNazvyVsechSloupcuOddeleneCarkou() As String
        Dim lSloupce As New List(Of String)
        For Each lPopis As CPopisDbHodnotySTabulkou In Me
            lSloupce.Add(lPopis.NazevTabulky & "." & lPopis.PopisHodnoty.NazSloupceVDatabazi)
        Next
        Return String.Join(",", lSloupce)
    End Function

    Public Function DatNovePoleDbHodnot() As CPoleDbHodnot
        Dim lPole As New CPoleDbHodnot(CShort(Me.Count))
        For Each lPopis As CPopisDbHodnotySTabulkou In Me
            lPole.Add(lPopis.PopisHodnoty.DatDbHodnotu())
        Next
        Return lPole
    End Function

    Public Function DatNovePoleHodnot_NaplnitDleDataReaderu(ByVal aReader As IDataReader, ByVal aTypDatabaze As CDbServer.enTypDatabaze) As CPoleDbHodnot
        Dim lPole As CPoleDbHodnot = DatNovePoleDbHodnot()
        For i As Integer = 0 To Me.Count - 1
            lPole.DatHodnotu(CShort(i)).NaplnitSeZDataReaderu(aReader, i, aTypDatabaze, Me(i).PopisHodnoty)
        Next
        Return lPole
    End Function
End Class

''' <summary>A table joined to a CPopisTabulky, with the link that joins it.</summary>
Public Class CPopisJoinovaneTabulky
    Private mTabulka As CPopisTabulky
    Private mVazba As CPopisVazbyMeziTabulkami

    Public Sub New(ByVal aTabulka As CPopisTabulky, ByVal aVazba As CPopisVazbyMeziTabulkami)
        mTabulka = aTabulka
        mVazba = aVazba
    End Sub

    Public ReadOnly Property Tabulka() As CPopisTabulky
        Get
            Return mTabulka
        End Get
    End Property
    Public ReadOnly Property Vazba() As CPopisVazbyMeziTabulkami
        Get
            Return mVazba
        End Get
    End Property
End Class
